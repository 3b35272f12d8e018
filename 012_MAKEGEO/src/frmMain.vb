''' <summary>
''' Main window of a Windows Forms front end that edits a set of run parameters, saves them as an
''' .inp control file and launches the program that reads it. One AppParamsInfo object, initialised
''' from a config file in the application folder, holds the shared state. GetParametersFrom copies
''' it into the text boxes, CopyParametersTo copies the boxes back, and the option dialogs opened
''' from the menus are handed the same object. Every path that saves runs ParametersCorrect, then
''' CopyParametersTo, then SaveControlFile, in that order, so the file written reflects the
''' validated form. FormChanged compares the boxes with the object to decide when to prompt before
''' edits are discarded.
''' </summary>
Public Class frmMain
    ''' <summary>
    ''' The parameter object the form edits; it is replaced by GetParametersFrom and passed by
    ''' reference to each option dialog.
    ''' </summary>
    Dim AppParamsInfoCopy As AppParamsInfo
    ''' <summary>
    ''' Config reader for the file next to the executable; Initialise rebuilds the defaults from it
    ''' on New and Open, and the close handler writes the working directory and program paths back
    ''' into it.
    ''' </summary>
    Dim ConfigFileCopy As ConfigFileInfo

    Public Sub New()
        ' The config is loaded before InitializeComponent, but GetParametersFrom must come after
        ' it because it writes into the controls that InitializeComponent creates.
        ConfigFileCopy = New ConfigFileInfo(My.Application.Info.DirectoryPath & "\CALPRO.CFG")
        AppParamsInfoCopy = New AppParamsInfo
        AppParamsInfoCopy.Initialise(ConfigFileCopy)
        InitializeComponent()
        GetParametersFrom(AppParamsInfoCopy)
    End Sub

    ''' <summary>
    ''' Picks a starting folder for a dialog from a path typed by the user. An empty box gives
    ''' WorkingDirectory. A path that is itself a folder, e.g. "C:\runs", matches the "\"-suffixed
    ''' test and returns "C:\runs\". A file path such as "C:\runs\a.inp" falls through to its parent
    ''' "C:\runs". Anything else falls back to WorkingDirectory.
    ''' </summary>
    Public Function GuessBrowsingFolder(ByVal FileName As String) As String
        Dim Info As String
        Info = Trim(FileName)
        If Len(Info) = 0 Then
            GuessBrowsingFolder = AppParamsInfoCopy.WorkingDirectory
        ElseIf System.IO.Directory.Exists(Info & "\") Then
            GuessBrowsingFolder = System.IO.Path.GetFullPath(Info & "\")
        ElseIf System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(Info)) Then
            GuessBrowsingFolder = System.IO.Path.GetDirectoryName(Info)
        Else
            GuessBrowsingFolder = AppParamsInfoCopy.WorkingDirectory
        End If
    End Function

    ''' <summary>
    ''' Same cascade as the one-argument overload, with one extra step before the WorkingDirectory
    ''' fallback: the folder of the value last stored in the parameters. For example, an emptied-out
    ''' bad entry in the executable box still opens the dialog next to the stored executable.
    ''' </summary>
    Public Function GuessBrowsingFolder(ByVal Info As String, ByVal FileNameFromConfigFile As String) As String
        Info = Trim(Info)
        If Len(Info) = 0 Then
            GuessBrowsingFolder = AppParamsInfoCopy.WorkingDirectory
        ElseIf System.IO.Directory.Exists(Info & "\") Then
            GuessBrowsingFolder = System.IO.Path.GetFullPath(Info & "\")
        ElseIf System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(Info)) Then
            GuessBrowsingFolder = System.IO.Path.GetDirectoryName(Info)
        ElseIf System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(FileNameFromConfigFile)) Then
            GuessBrowsingFolder = System.IO.Path.GetDirectoryName(FileNameFromConfigFile)
        Else
            GuessBrowsingFolder = AppParamsInfoCopy.WorkingDirectory
        End If
    End Function

    ''' <summary>
    ''' Loads p into the form and keeps it as the current object. Each path box shows the stored
    ''' value in the case the conversion option selects. With ConvertFileNameToLowerCase set,
    ''' "C:\Runs\Geo.inp" shows as "c:\runs\geo.inp" and the "No" upper-case button is checked;
    ''' otherwise it shows upper-cased.
    ''' </summary>
    Sub GetParametersFrom(ByVal p As AppParamsInfo)
        AppParamsInfoCopy = p
        Text = System.IO.Path.GetFileNameWithoutExtension(AppParamsInfoCopy.ControlFile) & ".inp - " & AppName()
        ' The window title ends as the full control-file path followed by the application name,
        ' e.g. "C:\runs\x.inp - " plus AppName().
        Text = p.ControlFile & " - " & AppName()
        Label1.Text = AppName() & " General Information"
        AboutMenuItem.Text = "About " & AppName()
        HelpManualToolStripMenuItem.Text = AppName() & " Help"
        RunAppToolStripMenuItem.Text = "Run " & AppName()
        ' Setting the radio pair fires the snow-grid CheckedChanged handlers, which enable or
        ' disable the snow-file box and browse button to match.
        SnowGridYesButton.Checked = AppParamsInfoCopy.SnowGridProcessed
        SnowGridNoButton.Checked = Not AppParamsInfoCopy.SnowGridProcessed

        If AppParamsInfoCopy.ConvertFileNameToLowerCase Then
            ConvertToUpperCaseButtonYes.Checked = False
            ConvertToUpperCaseButtonNo.Checked = True
            CurrentDirectory.Text = AppParamsInfoCopy.WorkingDirectory.ToLower()
            ExecutableFile.Text = AppParamsInfoCopy.ExecutableFile.ToLower()
            ParameterFile.Text = AppParamsInfoCopy.ParameterFile.ToLower()
            ListOutputFile.Text = AppParamsInfoCopy.ListOutputFile.ToLower()
            PlotFileBox.Text = AppParamsInfoCopy.PlotFile.ToLower()
            SnowFileBox.Text = AppParamsInfoCopy.SnowDataFile.ToLower()
            DataOutputFileBox.Text = AppParamsInfoCopy.DataOutputFile.ToLower()
        Else
            ConvertToUpperCaseButtonYes.Checked = True
            ConvertToUpperCaseButtonNo.Checked = False
            CurrentDirectory.Text = AppParamsInfoCopy.WorkingDirectory.ToUpper()
            ExecutableFile.Text = AppParamsInfoCopy.ExecutableFile.ToUpper()
            ParameterFile.Text = AppParamsInfoCopy.ParameterFile.ToUpper()
            ListOutputFile.Text = AppParamsInfoCopy.ListOutputFile.ToUpper()
            PlotFileBox.Text = AppParamsInfoCopy.PlotFile.ToUpper()
            SnowFileBox.Text = AppParamsInfoCopy.SnowDataFile.ToUpper()
            DataOutputFileBox.Text = AppParamsInfoCopy.DataOutputFile.ToUpper()
        End If
    End Sub

    ''' <summary>
    ''' Returns True when any path box differs from the stored value, or when the case or snow-grid
    ''' option differs, or when a dialog or the folder browser has set ParamsEdited. Box text is
    ''' trimmed and both sides are lower-cased, so a change of case alone never counts as an edit.
    ''' </summary>
    Private Function FormChanged() As Boolean
        If Trim(CurrentDirectory.Text.ToLower) <> AppParamsInfoCopy.WorkingDirectory.ToLower _
        Or Trim(ExecutableFile.Text.ToLower) <> AppParamsInfoCopy.ExecutableFile.ToLower _
        Or Trim(ParameterFile.Text.ToLower) <> AppParamsInfoCopy.ParameterFile.ToLower _
        Or Trim(ListOutputFile.Text.ToLower) <> AppParamsInfoCopy.ListOutputFile.ToLower _
        Or Trim(PlotFileBox.Text.ToLower) <> AppParamsInfoCopy.PlotFile.ToLower _
        Or Trim(SnowFileBox.Text.ToLower) <> AppParamsInfoCopy.SnowDataFile.ToLower _
        Or Trim(DataOutputFileBox.Text.ToLower) <> AppParamsInfoCopy.DataOutputFile.ToLower _
        Or ConvertToUpperCaseButtonNo.Checked <> AppParamsInfoCopy.ConvertFileNameToLowerCase _
        Or SnowGridYesButton.Checked <> AppParamsInfoCopy.SnowGridProcessed _
        Or AppParamsInfoCopy.ParamsEdited Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Checks the form in a fixed order and stops at the first problem: it shows a message and
    ''' returns False. Unchecking ErrorCheckerEnabled skips every check and returns True.
    ''' </summary>
    Private Function ParametersCorrect() As Boolean
        If Not ErrorCheckerEnabled.Checked Then
            Return True
        End If
        'Handle blank strings for directory and file parameters
        If Len(Trim(CurrentDirectory.Text)) = 0 Then
            MsgBox("Please specify a current working directory ", MsgBoxStyle.Exclamation)
            Return False
        End If
        Dim MessageResult As MsgBoxResult
        Dim NewFolder As System.IO.DirectoryInfo
        'Create the specified folder, if it does not exist
        If Not System.IO.Directory.Exists(CurrentDirectory.Text) Then
            MessageResult = MsgBox("The current working directory " & CurrentDirectory.Text & " does not exist, would you like to create it?", MsgBoxStyle.YesNo)
            If MessageResult = MsgBoxResult.Yes Then
                NewFolder = Utils.CreateFolder(CurrentDirectory.Text)
                If NewFolder Is Nothing OrElse Not NewFolder.Exists Then
                    MsgBox("Unable to create specified directory, the name must be invalid" & CurrentDirectory.Text & "please specify a valid directory name", MsgBoxStyle.Exclamation)
                    Return False
                Else
                    CurrentDirectory.Text = NewFolder.FullName
                End If
            Else
                Return False
            End If
        End If
        If Len(Trim(ExecutableFile.Text)) = 0 Then
            MsgBox("Please specify a " & AppName() & " executable file ", MsgBoxStyle.Exclamation)
            Return False
        End If
        ' The executable and parameter file must exist. The list, plot and data output files are
        ' only required to be non-blank, since they are written by the run.
        If Not System.IO.File.Exists(ExecutableFile.Text) Then
            MsgBox("The " & AppName() & " executable file " & ExecutableFile.Text & " can not be found", MsgBoxStyle.Exclamation)
            Return False
        End If
        If Len(Trim(ParameterFile.Text)) = 0 Then
            MsgBox("Please specify a " & AppName() & " parameter file ", MsgBoxStyle.Exclamation)
            Return False
        End If
        If Not System.IO.File.Exists(ParameterFile.Text) Then
            MsgBox("The " & AppName() & " parameter file " & ParameterFile.Text & " can not be found", MsgBoxStyle.Exclamation)
            Return False
        End If
        If SnowGridYesButton.Checked Then
            ' The snow file is accepted if any of three lookups finds it: the text as typed, the
            ' text passed through GetLongPathName, or IsFileWithRelPathExist with an empty second
            ' argument. It is checked only when snow-grid processing is selected.
            If (Not System.IO.File.Exists(SnowFileBox.Text)) And _
                (Not System.IO.File.Exists(GetLongPathName(SnowFileBox.Text, DirectoryPathLength.WindowsXP))) And _
                Not (AppParamsInfoCopy.IsFileWithRelPathExist(SnowFileBox.Text, "")) Then
                MessageBox.Show("Cannot find snow.dat file " & SnowFileBox.Text & " make sure it is in the correct folder ", AppName(), MessageBoxButtons.OK)
                Return False
            End If
        End If
        If Len(Trim(ListOutputFile.Text)) = 0 Then
            MsgBox("Please specify a " & AppName() & " list file ", MsgBoxStyle.Exclamation)
            Return False
        End If
        If Len(Trim(PlotFileBox.Text)) = 0 Then
            MsgBox("Please specify a " & AppName() & "  plot file ", MsgBoxStyle.Exclamation)
            Return False
        End If
        If Len(Trim(DataOutputFileBox.Text)) = 0 Then
            MsgBox("Please specify a " & AppName() & " data output file ", MsgBoxStyle.Exclamation)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Moves the form into p. The trimmed and path-converted values set first are then overwritten
    ''' by the case branch, so what p finally holds is the box text as shown when lower-case
    ''' conversion is on, or upper-cased otherwise. SnowDataFile is set only in that branch.
    ''' </summary>
    Private Sub CopyParametersTo(ByVal p As AppParamsInfo)
        p.ConvertFileNameToLowerCase = ConvertToUpperCaseButtonNo.Checked
        p.WorkingDirectory = GetLongPathName(Trim(CurrentDirectory.Text), DirectoryPathLength.WindowsXP)
        p.ExecutableFile = GetLongPathName(Trim(ExecutableFile.Text), DirectoryPathLength.WindowsXP)
        p.ParameterFile = GetLongPathName(Trim(ParameterFile.Text), DirectoryPathLength.WindowsXP)
        p.ListOutputFile = Trim(ListOutputFile.Text)
        p.DataOutputFile = Trim(DataOutputFileBox.Text)
        p.PlotFile = Trim(PlotFileBox.Text)
        p.SnowGridProcessed = SnowGridYesButton.Checked
        If p.ConvertFileNameToLowerCase Then
            p.WorkingDirectory = CurrentDirectory.Text
            p.ExecutableFile = ExecutableFile.Text
            p.ParameterFile = ParameterFile.Text
            p.ListOutputFile = ListOutputFile.Text
            p.DataOutputFile = DataOutputFileBox.Text
            p.PlotFile = PlotFileBox.Text
            p.SnowDataFile = SnowFileBox.Text
        Else
            ' With conversion to upper case, a box holding "c:\runs\geo.exe" is stored as
            ' "C:\RUNS\GEO.EXE".
            p.WorkingDirectory = CurrentDirectory.Text.ToUpper
            p.ExecutableFile = ExecutableFile.Text.ToUpper()
            p.ParameterFile = ParameterFile.Text.ToUpper()
            p.ListOutputFile = ListOutputFile.Text.ToUpper()
            p.DataOutputFile = DataOutputFileBox.Text.ToUpper()
            p.PlotFile = PlotFileBox.Text.ToUpper()
            p.SnowDataFile = SnowFileBox.Text.ToUpper
        End If
    End Sub

    ''' <summary>
    ''' One handler for the four browse buttons; the sender decides which dialog is shown and which
    ''' box receives the choice. File dialogs open in the folder GuessBrowsingFolder derives from
    ''' the box, falling back to the stored value.
    ''' </summary>
    Private Sub Browse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowsePmt.Click, BrowseExe.Click, BrowseFolder.Click, SnowFileBrowse.Click
        Dim FileBrowser As New OpenFileDialog
        Dim FolderBrowser As New FolderBrowserDialog
        If sender.Equals(BrowseFolder) Then
            FolderBrowser.RootFolder = Environment.SpecialFolder.MyComputer
            If System.IO.Directory.Exists(CurrentDirectory.Text) Then
                FolderBrowser.SelectedPath = CurrentDirectory.Text
            Else
                FolderBrowser.SelectedPath = AppParamsInfoCopy.WorkingDirectory
            End If
            FolderBrowser.Description = "Select a Current Working Directory:"
            ' A chosen folder is written straight into the parameters and ParamsEdited is set, so
            ' FormChanged reports a change even after the box and the stored value match.
            If FolderBrowser.ShowDialog() = DialogResult.OK Then
                CurrentDirectory.Text = FolderBrowser.SelectedPath
                AppParamsInfoCopy.WorkingDirectory = FolderBrowser.SelectedPath
                AppParamsInfoCopy.ParamsEdited = True
            End If
        Else
            FileBrowser.FilterIndex = 1
            ' RestoreDirectory makes the dialog put the process's current directory back
            ' afterwards, so relative paths elsewhere still resolve against the same folder.
            FileBrowser.RestoreDirectory = True
            If sender.Equals(BrowseExe) Then
                FileBrowser.Filter = AppName() & " Executable (*.exe)|*.exe|All (*.*)|*.*"
                FileBrowser.InitialDirectory = GuessBrowsingFolder(ExecutableFile.Text, AppParamsInfoCopy.ExecutableFile)
                FileBrowser.Title = "Choose a " & AppName() & " Executable File"
                If FileBrowser.ShowDialog() = DialogResult.OK Then
                    ExecutableFile.Text = FileBrowser.FileName
                End If
            ElseIf sender.Equals(BrowsePmt) Then
                FileBrowser.Filter = AppName() & " Param (*.geo)|*.geo|All (*.*)|*.*"
                FileBrowser.InitialDirectory = GuessBrowsingFolder(ParameterFile.Text, AppParamsInfoCopy.ParameterFile)
                FileBrowser.Title = "Choose a " & AppName() & " Parameter File"
                If FileBrowser.ShowDialog() = DialogResult.OK Then
                    ParameterFile.Text = FileBrowser.FileName
                End If
            ElseIf sender.Equals(SnowFileBrowse) Then
                FileBrowser.Filter = AppName() & " snow.dat (*.dat)|*.dat|All (*.*)|*.*"
                ' The snow file dialog falls back to the parameter file's folder, not to a stored
                ' snow-file path.
                FileBrowser.InitialDirectory = GuessBrowsingFolder(SnowFileBox.Text, AppParamsInfoCopy.ParameterFile)
                FileBrowser.Title = "Choose a " & AppName() & " Snow.dat File"
                If FileBrowser.ShowDialog() = DialogResult.OK Then
                    SnowFileBox.Text = FileBrowser.FileName
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' ShowDialog leaves a modal form undisposed when it closes, so it is disposed here once the
    ''' user is done with it.
    ''' </summary>
    Private Sub ShowForm(ByVal AppForm As System.Windows.Forms.Form)
        AppForm.ShowDialog()
        AppForm.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the grid settings with the main form as first argument and Sequential set to True. The
    ''' Mono comment below is why Enabled is forced back on afterwards.
    ''' </summary>
    Private Sub SequentialToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SequentialToolStripMenuItem.Click
        Dim Form As frmGridSettings
        Dim Sequential As Boolean
        Sequential = True
        Form = New frmGridSettings(Me, AppParamsInfoCopy, Sequential)
        Form.GetParametersFrom(AppParamsInfoCopy)
        ShowForm(Form)
        ' Under Mono the last step's closing leaves this form disabled.
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' The option dialogs opened this way get Nothing as first argument and AllowOptionSave False,
    ''' and edit AppParamsInfoCopy directly.
    ''' </summary>
    Private Sub ProcessingOptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProcessingOptionsToolStripMenuItem.Click
        Dim Form As frmProcOptions
        Dim AllowOptionSave As Boolean = False
        Form = New frmProcOptions(Nothing, AppParamsInfoCopy, AllowOptionSave)
        Form.GetParametersFrom(AppParamsInfoCopy)
        ShowForm(Form)
    End Sub

    ''' <summary>
    ''' Same grid settings dialog as the sequential item, but with Sequential False.
    ''' </summary>
    Private Sub GridSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridSettingsToolStripMenuItem.Click
        Dim Form As frmGridSettings
        Dim Sequential As Boolean = False
        Form = New frmGridSettings(Me, AppParamsInfoCopy, Sequential)
        Form.GetParametersFrom(AppParamsInfoCopy)
        ShowForm(Form)
    End Sub

    Private Sub LandUseOptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LandUseOptionsToolStripMenuItem.Click
        Dim Form As frmLandUseOptions
        Dim AllowOptionSave As Boolean = False
        Form = New frmLandUseOptions(Nothing, AppParamsInfoCopy, AllowOptionSave)
        Form.GetParametersFrom(AppParamsInfoCopy)
        ShowForm(Form)
    End Sub

    Private Sub AboutMAKEGEOMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutMenuItem.Click
        AboutForm.ShowDialog()
    End Sub

    Private Sub HelpManualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpManualToolStripMenuItem.Click
        Dim HelpFile As String
        Dim ReadHelpProcess As System.Diagnostics.Process = New System.Diagnostics.Process
        ' The help PDF is looked for under "HELP FILES" in the application folder and opened
        ' through the shell, so it relies on a program associated with .pdf files.
        HelpFile = My.Application.Info.DirectoryPath & "\HELP FILES\" & AppName() & " Help File.pdf"
        If System.IO.File.Exists(HelpFile) Then
            System.Diagnostics.Process.Start(HelpFile)
        Else
            MsgBox("Help file " & HelpFile & " can not be found", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
    End Sub

    Private Sub ViewMapsCALVIEWToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewMapsCALVIEWToolStripMenuItem.Click
        Dim CalviewFolder As String
        Dim CalviewProcess As System.Diagnostics.Process = New System.Diagnostics.Process
        ' The viewer is expected in a sibling of the application folder. An application in
        ' "C:\Prog\App" looks in "C:\Prog\Calview\".
        CalviewFolder = System.IO.Directory.GetParent(My.Application.Info.DirectoryPath).FullName & "\Calview\"
        If Not System.IO.Directory.Exists(CalviewFolder) Then
            MsgBox("Unable to find folder " & CalviewFolder, MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        Try
            Dim CalviewConfig As ConfigFileInfo
            CalviewConfig = New ConfigFileInfo(CalviewFolder & "CALVIEW.CFG")
            ' Before launch, the viewer's config gets a working directory derived from the form's
            ' current-directory box, so the viewer opens on the same folder. Any exception during
            ' the update or start is shown in a message box.
            CalviewConfig.WorkDir = GuessBrowsingFolder(CurrentDirectory.Text)
            CalviewConfig.Update()
            CalviewProcess.StartInfo.FileName = CalviewFolder & "CALVIEW.EXE"
            If System.IO.File.Exists(CalviewProcess.StartInfo.FileName) Then
                CalviewProcess.Start()
            Else
                MsgBox("Unable to find" & CalviewProcess.StartInfo.FileName & "file", MsgBoxStyle.Exclamation)
            End If
        Catch err As Exception
            MsgBox(err.Message, MsgBoxStyle.OkOnly)
        End Try
    End Sub

    ''' <summary>
    ''' Writes AppParamsInfoCopy to disk and returns False only when the user cancels the dialog. A
    ''' control file still named "Untitled", or SaveAs True, brings up a dialog; otherwise the
    ''' current control file is overwritten in place. A plain save proposes AppName() lower-cased
    ''' plus ".inp" and offers only the .inp filter.
    ''' </summary>
    Private Function SaveControlFile(Optional ByVal SaveAs As Boolean = False) As Boolean
        If AppParamsInfoCopy.ControlFile = "Untitled" Or SaveAs Then
            Dim FileSaver As New SaveFileDialog
            FileSaver.FilterIndex = 1
            FileSaver.RestoreDirectory = True
            FileSaver.InitialDirectory = GuessBrowsingFolder(AppParamsInfoCopy.WorkingDirectory)
            If SaveAs Then
                FileSaver.Filter = AppName() & " Input (*.inp)|*.inp|All (*.*)|*.*"
                FileSaver.Title = "Save " & AppName() & " Input file As"
            Else
                FileSaver.FileName = AppName().ToLower & ".inp"
                FileSaver.Filter = AppName() & " Input (*.inp)|*.inp"
                FileSaver.Title = "Choose a " & AppName() & " Input File Name"
            End If
            If FileSaver.ShowDialog() = DialogResult.OK Then
                ' On success the title switches to the short "name.inp - app" form and ControlFile
                ' takes the chosen path, so later plain saves skip the dialog.
                AppParamsInfoCopy.Save(FileSaver.FileName)
                Text = System.IO.Path.GetFileNameWithoutExtension(FileSaver.FileName) & ".inp - " & AppName()
                AppParamsInfoCopy.ControlFile = FileSaver.FileName
            Else
                Return False
            End If
        Else
            AppParamsInfoCopy.Save(AppParamsInfoCopy.ControlFile)
        End If
        AppParamsInfoCopy.UpdateCALPROConfig() 'This is required to catch changes of the current working directory.
        ' Clearing ParamsEdited only after a completed save keeps FormChanged reporting dialog
        ' edits until they are on disk.
        AppParamsInfoCopy.ParamsEdited = False
        Return True
    End Function

    ''' <summary>
    ''' Starts over from the defaults in CALPRO.CFG. The user is asked only when the form changed
    ''' or ParamsEdited is set. On Yes with invalid fields nothing is reset, and the form keeps its values.
    ''' </summary>
    Private Sub MenuNewFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuNewFile.Click
        ' FormChanged is read once, before any prompt, so the decision rests on the state at the
        ' time of the click.
        Dim FormChangedStatus As Boolean
        FormChangedStatus = FormChanged()
        If FormChangedStatus Then
            Dim MessageResult As MsgBoxResult
            MessageResult = MsgBox("The parameters in the " & AppParamsInfoCopy.ControlFile & " control file have been changed, do you want to save it?", MsgBoxStyle.YesNoCancel, "Save control file")
            If MessageResult = MsgBoxResult.Yes Then
                If ParametersCorrect() Then
                    CopyParametersTo(AppParamsInfoCopy)
                    ' Either a cancelled save dialog or a failed config update aborts the reset,
                    ' so the form keeps the unsaved values.
                    If Not SaveControlFile() Then Exit Sub
                    If Not AppParamsInfoCopy.UpdateCALPROConfig() Then Exit Sub
                    AppParamsInfoCopy.Initialise(ConfigFileCopy)
                    GetParametersFrom(AppParamsInfoCopy)
                End If
            ElseIf MessageResult = MsgBoxResult.Cancel Then
                Exit Sub
            ElseIf MessageResult = MsgBoxResult.No Then
                ' No discards the edits: the parameters are rebuilt from the config defaults and
                ' shown.
                AppParamsInfoCopy.Initialise(ConfigFileCopy)
                GetParametersFrom(AppParamsInfoCopy)
            End If
        Else
            AppParamsInfoCopy.Initialise(ConfigFileCopy)
            GetParametersFrom(AppParamsInfoCopy)
        End If
    End Sub

    ''' <summary>
    ''' Validates, copies the form into the parameters, saves, then writes ProjectGrid.cmn in the
    ''' working directory just taken from the form, e.g. "C:\runs\ProjectGrid.cmn".
    ''' </summary>
    Private Sub MenuSaveFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSaveFile.Click
        If ParametersCorrect() Then
            CopyParametersTo(AppParamsInfoCopy)
            SaveControlFile()
            AppParamsInfoCopy.Grid.UpdateSharedGridFile(AppParamsInfoCopy.WorkingDirectory & "\ProjectGrid.cmn")
        End If
    End Sub

    Private Sub MenuSaveAsFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSaveAsFile.Click
        If ParametersCorrect() Then
            CopyParametersTo(AppParamsInfoCopy)
            ' Same as Save except that SaveControlFile always shows its dialog, so the parameters
            ' can be written under a new name.
            SaveControlFile(True)
            AppParamsInfoCopy.Grid.UpdateSharedGridFile(AppParamsInfoCopy.WorkingDirectory & "\ProjectGrid.cmn")
        End If
    End Sub

    Private Sub MenuExitFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuExitFile.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closing prompts when FormChanged reports an edit (a main field, or ParamsEdited set by a
    ''' dialog), and on Yes saves. Failed validation cancels the close so the fields can be
    ''' corrected; No closes without saving.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim FileSaver As New SaveFileDialog, FormChangedStatus As Boolean
        FormChangedStatus = FormChanged()
        If FormChangedStatus Then
            Dim MessageResult As MsgBoxResult
            MessageResult = MsgBox("Do you want to save the changes before exiting?", MsgBoxStyle.YesNoCancel)
            If MessageResult = MsgBoxResult.Yes Then
                If FormChangedStatus Then
                    If ParametersCorrect() Then
                        CopyParametersTo(AppParamsInfoCopy)
                        ' On Yes the config file next to the executable is updated first with the
                        ' working directory and the executable and parameter paths under the keys
                        ' AppName()_EXE and AppName()_PARAM. A write failure is only reported;
                        ' closing continues.
                        ConfigFileCopy.WorkDir = AppParamsInfoCopy.WorkingDirectory
                        ConfigFileCopy.Replace(AppName() & "_EXE", AppParamsInfoCopy.ExecutableFile)
                        ConfigFileCopy.Replace(AppName() & "_PARAM", AppParamsInfoCopy.ParameterFile)
                        ConfigFileCopy.Update()
                        If Not ConfigFileCopy.IsWriteOk Then
                            MsgBox(ConfigFileCopy.ErrorMessage, MsgBoxStyle.Exclamation)
                        End If
                        ' Cancelling the save dialog cancels the close, so nothing is lost.
                        If Not SaveControlFile() Then
                            e.Cancel = True
                            Exit Sub
                        End If
                        AppParamsInfoCopy.Grid.UpdateSharedGridFile(AppParamsInfoCopy.WorkingDirectory & "\ProjectGrid.cmn")
                    Else
                        e.Cancel = True
                    End If
                End If
            ElseIf MessageResult = MsgBoxResult.Cancel Then
                e.Cancel = True
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Offers to save pending edits before another control file is chosen. Yes proceeds only when
    ''' validation, the save and the config update all succeed; Cancel, or Yes with invalid fields,
    ''' leaves the current file open.
    ''' </summary>
    Private Sub MenuOpenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuOpenFile.Click
        Dim FileBrowser As New OpenFileDialog
        If FormChanged() Then
            Dim MessageResult As MsgBoxResult
            MessageResult = MsgBox("The parameters in the " & AppParamsInfoCopy.ControlFile & " control file have been changed, do you want to save it?", MsgBoxStyle.YesNoCancel, "Save control file")
            If MessageResult = MsgBoxResult.Yes Then
                If ParametersCorrect() Then
                    CopyParametersTo(AppParamsInfoCopy)
                    If Not SaveControlFile() Then Exit Sub
                    If Not AppParamsInfoCopy.UpdateCALPROConfig() Then Exit Sub
                Else
                    Exit Sub
                End If
            ElseIf MessageResult = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If
        FileBrowser.FilterIndex = 1
        FileBrowser.RestoreDirectory = True
        FileBrowser.Filter = AppName() & " Input (*.inp)|*.inp|All (*.*)|*.*"
        FileBrowser.InitialDirectory = GuessBrowsingFolder(CurrentDirectory.Text)
        FileBrowser.Title = "Choose a " & AppName() & " Input File Name"
        If FileBrowser.ShowDialog = DialogResult.OK Then
            ' Parameters are reset to the config defaults before Read, so the new file is read
            ' into a fresh state. If Read fails, the object stays reset while the boxes still show
            ' the previous values.
            AppParamsInfoCopy.Initialise(ConfigFileCopy)
            If AppParamsInfoCopy.Read(FileBrowser.FileName) Then
                ' The working directory follows the folder of the opened file, e.g.
                ' "D:\proj\geo.inp" gives "D:\proj".
                AppParamsInfoCopy.WorkingDirectory = System.IO.Path.GetDirectoryName(FileBrowser.FileName)
                AppParamsInfoCopy.ControlFile = FileBrowser.FileName
                GetParametersFrom(AppParamsInfoCopy)
            Else
                MessageBox.Show("Unable to read " & AppName() & " input file, check the format", AppName(), MessageBoxButtons.OK)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Validates and saves, then writes a batch file into the working directory and starts it. The
    ''' batch changes drive and folder, runs the executable on the control file, and pauses so the
    ''' console output stays visible.
    ''' </summary>
    Private Sub RunAppToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunAppToolStripMenuItem.Click
        Dim BatchFileName As String
        BatchFileName = "run_" & AppName().ToLower() & ".bat"
        Dim FileContent As String
        Dim WorkDir As String
        Dim MessageResult As MsgBoxResult
        Dim RunSimulationProcess As System.Diagnostics.Process = New System.Diagnostics.Process
        If ParametersCorrect() Then
            CopyParametersTo(AppParamsInfoCopy)
            ' Only the list output file is checked for overwriting; declining stops the run before
            ' anything is saved.
            If System.IO.File.Exists(AppParamsInfoCopy.ListOutputFile) Then
                MessageResult = MsgBox("The List output file " & ListOutputFile.Text & " already exists, do you want to overwrite it?", MsgBoxStyle.YesNo)
                If MessageResult = MsgBoxResult.No Then Exit Sub
            End If
            ' The control file must be saved before the batch is written, since the run reads it
            ' from disk; a cancelled save dialog stops the run.
            If Not SaveControlFile() Then
                Exit Sub
            End If
            ' WorkDir always ends in "\" so the batch name can be appended. "D:\proj" becomes
            ' "D:\PROJ\" (as the short path) and gives "D:" as the first batch line.
            If Microsoft.VisualBasic.Right(AppParamsInfoCopy.WorkingDirectory, 1) <> "\" Then
                WorkDir = GetShortPathName(AppParamsInfoCopy.WorkingDirectory, DirectoryPathLength.WindowsXP) & "\"
            Else
                WorkDir = GetShortPathName(AppParamsInfoCopy.WorkingDirectory, DirectoryPathLength.WindowsXP)
            End If
            FileContent = Microsoft.VisualBasic.Left(WorkDir, 2) & vbCrLf
            FileContent = FileContent & "cd """ & WorkDir & """" & vbCrLf
            FileContent = FileContent & """" & GetShortPathName(AppParamsInfoCopy.ExecutableFile, DirectoryPathLength.WindowsXP) & """ "
            ' The control file goes with its short path, so it is found wherever it was saved; the
            ' cd line above sets the folder the run works in.
            FileContent = FileContent & GetShortPathName(AppParamsInfoCopy.ControlFile, DirectoryPathLength.WindowsXP) & vbCrLf
            FileContent = FileContent & "pause"
            Try
                ' The batch is named run_ plus AppName() lower-cased, plus ".bat", and is
                ' overwritten on each run. Write and start errors are shown in a message box.
                System.IO.File.WriteAllText(WorkDir & BatchFileName, FileContent)
                RunSimulationProcess.StartInfo.FileName = WorkDir & BatchFileName
                If System.IO.File.Exists(RunSimulationProcess.StartInfo.FileName) Then
                    RunSimulationProcess.Start()
                Else
                    MsgBox("Unable to find" & RunSimulationProcess.StartInfo.FileName & "file", MsgBoxStyle.Exclamation)
                End If
            Catch err As Exception
                MsgBox(err.Message, MsgBoxStyle.OkOnly)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The two radio handlers react only when their button becomes checked. Each toggles the
    ''' snow-file box and browse button and stores the choice in SnowGridProcessed at once.
    ''' </summary>
    Private Sub SnowGridYesButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SnowGridYesButton.CheckedChanged
        If SnowGridYesButton.Checked Then
            SnowFileBox.Enabled = True
            SnowFileBrowse.Enabled = True
            AppParamsInfoCopy.SnowGridProcessed = True
        End If
    End Sub

    ''' <summary>
    ''' Unchecking snow-grid processing disables the snow-file controls, which matches
    ''' ParametersCorrect skipping the snow-file check in that case.
    ''' </summary>
    Private Sub SnowGridNoButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SnowGridNoButton.CheckedChanged
        If SnowGridNoButton.Checked Then
            SnowFileBrowse.Enabled = False
            SnowFileBox.Enabled = False
            AppParamsInfoCopy.SnowGridProcessed = False
        End If
    End Sub

    ''' <summary>
    ''' Snow options use the same dialog pattern as the other option menus: Nothing as first
    ''' argument and AllowOptionSave False.
    ''' </summary>
    Private Sub SnowOptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SnowOptionsToolStripMenuItem.Click
        Dim Form As frmSnowOptions
        Dim AllowOptionSave As Boolean = False
        Form = New frmSnowOptions(Nothing, AppParamsInfoCopy, AllowOptionSave)
        Form.GetParametersFrom(AppParamsInfoCopy)
        ShowForm(Form)
    End Sub

    ''' <summary>
    ''' Compares the sender with the folder, executable and parameter buttons in the same way as
    ''' Browse_Click, and opens the same dialogs for those buttons.
    ''' </summary>
    Private Sub SnowFileBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SnowFileBrowse.Click
        Dim FileBrowser As New OpenFileDialog
        Dim FolderBrowser As New FolderBrowserDialog
        If sender.Equals(BrowseFolder) Then
            FolderBrowser.RootFolder = Environment.SpecialFolder.MyComputer
            If System.IO.Directory.Exists(CurrentDirectory.Text) Then
                FolderBrowser.SelectedPath = CurrentDirectory.Text
            Else
                FolderBrowser.SelectedPath = AppParamsInfoCopy.WorkingDirectory
            End If
            FolderBrowser.Description = "Select a Current Working Directory:"
            If FolderBrowser.ShowDialog() = DialogResult.OK Then
                CurrentDirectory.Text = FolderBrowser.SelectedPath
                AppParamsInfoCopy.WorkingDirectory = FolderBrowser.SelectedPath
                AppParamsInfoCopy.ParamsEdited = True
            End If
        Else
            FileBrowser.FilterIndex = 1
            FileBrowser.RestoreDirectory = True
            If sender.Equals(BrowseExe) Then
                FileBrowser.Filter = AppName() & " Executable (*.exe)|*.exe|All (*.*)|*.*"
                FileBrowser.InitialDirectory = GuessBrowsingFolder(ExecutableFile.Text, AppParamsInfoCopy.ExecutableFile)
                FileBrowser.Title = "Choose a " & AppName() & " Executable File"
                If FileBrowser.ShowDialog() = DialogResult.OK Then
                    ExecutableFile.Text = FileBrowser.FileName
                End If
            ElseIf sender.Equals(BrowsePmt) Then
                FileBrowser.Filter = AppName() & " Param (*.geo)|*.geo|All (*.*)|*.*"
                FileBrowser.InitialDirectory = GuessBrowsingFolder(ParameterFile.Text, AppParamsInfoCopy.ParameterFile)
                FileBrowser.Title = "Choose a " & AppName() & " Parameter File"
                If FileBrowser.ShowDialog() = DialogResult.OK Then
                    ParameterFile.Text = FileBrowser.FileName
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shared by the View and Edit menu items and told apart by the sender's Name, which is read
    ''' late-bound. View runs the viewer program in the application folder and Edit runs TextEditor;
    ''' in both cases the chosen file is passed as a short path.
    ''' </summary>
    Private Sub ViewEditFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditFileToolStripMenuItem.Click, ViewFileToolStripMenuItem.Click
        Dim ListOutFileBrowser As New OpenFileDialog
        Dim ExeEditFileBrowser As New OpenFileDialog
        Dim EditFileProcess As System.Diagnostics.Process = New System.Diagnostics.Process
        Dim MessageResult As MsgBoxResult
        ListOutFileBrowser.FilterIndex = 1
        ListOutFileBrowser.Filter = "List (*.lst)|*.lst|Input (*.inp)|*.inp|Data (*.dat)|*.dat|All (*.*)|*.*"
        ListOutFileBrowser.InitialDirectory = GuessBrowsingFolder(CurrentDirectory.Text)
        ListOutFileBrowser.Title = "Choose a file to view or edit"
        If ListOutFileBrowser.ShowDialog = DialogResult.OK Then
            If sender.Name = "ViewFileToolStripMenuItem" Then
                EditFileProcess.StartInfo.FileName = My.Application.Info.DirectoryPath & "\LIST.COM"
            Else
                EditFileProcess.StartInfo.FileName = AppParamsInfoCopy.TextEditor
            End If
            EditFileProcess.StartInfo.Arguments = GetShortPathName(ListOutFileBrowser.FileName, DirectoryPathLength.WindowsXP)
            If System.IO.File.Exists(EditFileProcess.StartInfo.FileName) Then
                EditFileProcess.Start()
            Else
                ' If the program is missing, the user can pick another one. The pick is stored in
                ' TextEditor even when View was used, so later Edit calls use it too.
                MessageResult = MsgBox("Can not found the text viewer/editor, would you like to give another location", MsgBoxStyle.YesNo)
                If MessageResult = MsgBoxResult.Yes Then
                    ExeEditFileBrowser.FilterIndex = 1
                    ExeEditFileBrowser.Filter = "All (*.*)|*.*"
                    ExeEditFileBrowser.InitialDirectory = GuessBrowsingFolder(CurrentDirectory.Text)
                    If ExeEditFileBrowser.ShowDialog() = DialogResult.OK Then
                        EditFileProcess.StartInfo.FileName = ExeEditFileBrowser.FileName
                        AppParamsInfoCopy.TextEditor = ExeEditFileBrowser.FileName
                        EditFileProcess.Start()
                    End If
                End If
            End If
        End If
    End Sub
End Class
