' Edits, saves and runs the parameters of one program through a Windows form. One parameter object
' and one configuration file object are built in the constructor and shared by every handler.
' Parameters flow object to controls through GetParametersFrom, and back through ParametersCorrect
' and then CopyParametersTo before any save or run. SaveControlFile writes the object to an .inp
' control file. The New, Open and closing paths use FormChanged and the ParamsEdited flag to
' decide whether to offer a save first. Running writes a batch file into the working folder and
' starts it.
Imports System.ComponentModel
Imports System.IO

Public Class frmMain

    'Private variables to a copy of the parameters
    Private AppParamsInfoCopy As AppParamsInfo
    ''' <summary>
    ''' Source of defaults for every Initialise reset; the working-folder handler and the closing
    ''' path also write values back to the file through it.
    ''' </summary>
    Private ConfigFileCopy As ConfigFileInfo

    '------------------------------------------------------------------------------------
    '----------------------------------- CLASS CONSTRUCTOR ------------------------------
    '------------------------------------------------------------------------------------
    Sub New()
        ' The configuration file is looked for beside the application executable, not in the
        ' working folder.
        ConfigFileCopy = New ConfigFileInfo(My.Application.Info.DirectoryPath & "\CALPRO.CFG")
        AppParamsInfoCopy = New AppParamsInfo
        ' The parameters are filled before InitializeComponent, but GetParametersFrom must wait
        ' until after it, because it writes to controls that only exist once the designer code has
        ' run.
        AppParamsInfoCopy.Initialise(ConfigFileCopy)
        InitializeComponent()
        GetParametersFrom(AppParamsInfoCopy)
    End Sub

    ''' <summary>
    ''' Returns a folder for a dialog to open in, falling back to WorkingDirectory when the name is
    ''' blank or neither test below finds a folder. For example, "C:\Data" that exists gives
    ''' "C:\Data\", while "C:\Data\run.inp" gives "C:\Data" when that folder exists.
    ''' </summary>
    Public Function GuessBrowsingFolder(ByVal FileName As String) As String
        GuessBrowsingFolder = AppParamsInfoCopy.WorkingDirectory
        FileName = Trim(FileName)
        If Len(FileName) = 0 Then Exit Function

        ' Appending "\" makes the test succeed only when the whole text names a folder, and
        ' GetFullPath resolves a relative name against the process's current folder.
        If Directory.Exists(FileName & "\") Then
            GuessBrowsingFolder = Path.GetFullPath(FileName & "\")
            Exit Function
        ElseIf Directory.Exists(Path.GetDirectoryName(FileName)) Then
            GuessBrowsingFolder = Path.GetDirectoryName(FileName)
            Exit Function
        End If
    End Function

    ''' <summary>
    ''' Same order of tests as the one-argument form, with one more fallback: the folder of the
    ''' value held in the parameters, so a dialog still opens near the last saved file when the
    ''' typed text points nowhere.
    ''' </summary>
    Public Function GuessBrowsingFolder(ByVal Info As String, ByVal FileNameFromConfigFile As String) As String
        GuessBrowsingFolder = AppParamsInfoCopy.WorkingDirectory
        Info = Trim(Info)
        If Len(Info) = 0 Then Exit Function

        If Directory.Exists(Info & "\") Then
            GuessBrowsingFolder = Path.GetFullPath(Info & "\")
            Exit Function
        ElseIf Directory.Exists(Path.GetDirectoryName(Info)) Then
            GuessBrowsingFolder = Path.GetDirectoryName(Info)
            Exit Function
        ElseIf Directory.Exists(Path.GetDirectoryName(FileNameFromConfigFile)) Then
            GuessBrowsingFolder = Path.GetDirectoryName(FileNameFromConfigFile)
            Exit Function
        End If
    End Function

    ''' <summary>
    ''' Loads the parameters into the window caption, the menu captions and the input controls. It
    ''' is called on start-up, after New and after Open, so it is the only way stored values reach
    ''' the screen. Path boxes are shown lower-cased when ConvertFileNameToLowerCase is set and
    ''' upper-cased otherwise. The "No" radio button stands for that flag being true.
    ''' </summary>
    Public Sub GetParametersFrom(ByVal p As AppParamsInfo)
        AppParamsInfoCopy = p

        Me.Text = Path.GetFileNameWithoutExtension(AppParamsInfoCopy.ControlFile) & ".inp - " & AppName()
        ' This assignment runs after the one above, so the caption kept is the full control-file
        ' text followed by the program name.
        Me.Text = p.ControlFile & " - " & AppName()
        Label1.Text = AppName() & " General Information"
        AboutMenuItem.Text = "About " & AppName()
        HelpManualToolStripMenuItem.Text = AppName() & " Help"
        RunAppToolStripMenuItem.Text = "Run " & AppName()

        'Copy the parameters from the object to the corresponding GUI elements
        If AppParamsInfoCopy.ConvertFileNameToLowerCase Then
            ConvertToUpperCaseButtonYes.Checked = False
            ConvertToUpperCaseButtonNo.Checked = True
            CurrentDirectory.Text = AppParamsInfoCopy.WorkingDirectory.ToLower
            ExecutableFile.Text = AppParamsInfoCopy.ExecutableFile.ToLower
            ParameterFile.Text = AppParamsInfoCopy.ParameterFile.ToLower
            ListOutputFile.Text = AppParamsInfoCopy.ListOutputFile.ToLower
            DataOutputFile.Text = AppParamsInfoCopy.DataOutputFile.ToLower

        Else
            ConvertToUpperCaseButtonYes.Checked = True
            ConvertToUpperCaseButtonNo.Checked = False
            CurrentDirectory.Text = AppParamsInfoCopy.WorkingDirectory.ToUpper
            ExecutableFile.Text = AppParamsInfoCopy.ExecutableFile.ToUpper
            ParameterFile.Text = AppParamsInfoCopy.ParameterFile.ToUpper
            ListOutputFile.Text = AppParamsInfoCopy.ListOutputFile.ToUpper
            DataOutputFile.Text = AppParamsInfoCopy.DataOutputFile.ToUpper
        End If

        ' List index 0 means formatted, but for the packed list index 1 means packed; FormChanged
        ' and CopyParametersTo use the same mapping.
        If AppParamsInfoCopy.IsFileFormatted Then
            FileFormattedBox.SelectedIndex = 0
        Else
            FileFormattedBox.SelectedIndex = 1
        End If
        If AppParamsInfoCopy.IsFilePacked Then
            FilePackedBox.SelectedIndex = 1
        Else
            FilePackedBox.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Compares each trimmed control with the stored value, and the radio buttons and lists through
    ''' the same index mapping as GetParametersFrom. Any difference sets ParamsEdited; nothing here
    ''' ever clears it, so an earlier true stays true.
    ''' </summary>
    Private Function FormChanged() As Boolean
        If Trim(CurrentDirectory.Text) <> AppParamsInfoCopy.WorkingDirectory Or _
           Trim(ExecutableFile.Text) <> AppParamsInfoCopy.ExecutableFile Or _
           Trim(ParameterFile.Text) <> AppParamsInfoCopy.ParameterFile Or _
           Trim(ListOutputFile.Text) <> AppParamsInfoCopy.ListOutputFile Or _
           Trim(DataOutputFile.Text) <> AppParamsInfoCopy.DataOutputFile Or _
           ConvertToUpperCaseButtonNo.Checked <> AppParamsInfoCopy.ConvertFileNameToLowerCase Or _
           (FileFormattedBox.SelectedIndex = 0) <> AppParamsInfoCopy.IsFileFormatted Or _
           (FilePackedBox.SelectedIndex = 1) <> AppParamsInfoCopy.IsFilePacked Then
            ' New and closing call this only for this flag, which decides whether they offer to
            ' save.
            AppParamsInfoCopy.ParamsEdited = True
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Checks the inputs in screen order and stops at the first problem, showing a message and
    ''' returning False. The folder may be created on request. The executable and parameter file
    ''' must already exist. The list and data output files only need a name, since the run produces
    ''' them.
    ''' </summary>
    Private Function ParametersCorrect() As Boolean
        Dim MsgBoxAnswer As MsgBoxResult
        Dim DirInfo As IO.DirectoryInfo
        'Directory used for the execution of the APP
        'If the directory has not been specified quit the function 
        If Len(Trim(CurrentDirectory.Text)) = 0 Then
            ' A blank or whitespace-only entry is refused before any file-system test is made.
            MsgBox("Please specify a current working directory ", MsgBoxStyle.Exclamation)
            Return False
            'If the directory has been specified but does not exist, create upon user's request
            'If the answer is no - the procedure will stop
        Else
            ' Directory.Exists gets the untrimmed text, while the blank test above used the
            ' trimmed one.
            If Not Directory.Exists(CurrentDirectory.Text) Then
                MsgBoxAnswer = MsgBox("The current working directory " & CurrentDirectory.Text & _
                                         " does not exist, would you like to create it?", MsgBoxStyle.YesNo)
                If MsgBoxAnswer = MsgBoxResult.Yes Then
                    ' A returned Nothing, or a folder that still does not exist afterwards, is
                    ' treated as a failed creation.
                    DirInfo = Utils.CreateFolder(CurrentDirectory.Text)
                    If DirInfo Is Nothing OrElse Not DirInfo.Exists Then
                        MsgBox("Unable to create specified directory, the name must be invalid" & CurrentDirectory.Text & _
                               "please specify a valid directory name", MsgBoxStyle.Exclamation)
                        Return False
                    Else
                        ' The handler moves the output boxes into the new folder and writes it to the config
                        ' file; it is called here too, since the same text raises no TextChanged.
                        CurrentDirectory.Text = DirInfo.FullName
                        CurrentDirectory_TextChanged(CurrentDirectory, EventArgs.Empty)
                    End If
                Else
                    ' Declining to create the folder counts as invalid input, so the caller's save
                    ' or run stops.
                    Return False
                End If
            End If
        End If

        ' Each file check runs only after the folder check has passed, so at most one message is
        ' shown per call.
        If Len(Trim(ExecutableFile.Text)) = 0 Then
            MsgBox("Please specify a " & AppName() & " executable file ", MsgBoxStyle.Exclamation)
            Return False
        ElseIf Not File.Exists(ExecutableFile.Text) Then
            MsgBox("The " & AppName() & " executable file " & ExecutableFile.Text & " can not be found", MsgBoxStyle.Exclamation)
            Return False
        End If

        If Len(Trim(ParameterFile.Text)) = 0 Then
            MsgBox("Please specify a " & AppName() & " parameter file ", MsgBoxStyle.Exclamation)
            Return False
        ElseIf Not File.Exists(ParameterFile.Text) Then
            MsgBox("The " & AppName() & " parameter file " & ParameterFile.Text & " can not be found", MsgBoxStyle.Exclamation)
            Return False
        End If

        ' Output files are not tested for existence, because a later run writes them.
        If Len(Trim(ListOutputFile.Text)) = 0 Then
            MsgBox("Please specify a " & AppName() & " list file ", MsgBoxStyle.Exclamation)
            Return False
        End If

        If Len(Trim(DataOutputFile.Text)) = 0 Then
            MsgBox("Please specify a " & AppName() & " data output file ", MsgBoxStyle.Exclamation)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Copies the control values into the given object, and is always called after
    ''' ParametersCorrect has passed. The two output names are stored trimmed. The formatted and
    ''' packed flags follow the same index mapping as GetParametersFrom.
    ''' </summary>
    Private Sub CopyParametersTo(ByVal p As AppParamsInfo)
        p.ConvertFileNameToLowerCase = ConvertToUpperCaseButtonNo.Checked
        ' These long-path forms are overwritten by the If block below, so the values that stay
        ' come from that block.
        p.WorkingDirectory = GetLongPathName(Trim(CurrentDirectory.Text), DirectoryPathLength.WindowsXP)
        p.ExecutableFile = GetLongPathName(Trim(ExecutableFile.Text), DirectoryPathLength.WindowsXP)
        p.ParameterFile = GetLongPathName(Trim(ParameterFile.Text), DirectoryPathLength.WindowsXP)
        ' DataOutputFile is set only here, so it stays trimmed and keeps the case it was typed in.
        p.ListOutputFile = Trim(ListOutputFile.Text)
        p.DataOutputFile = Trim(DataOutputFile.Text)
        p.IsFileFormatted = (FileFormattedBox.SelectedIndex = 0)
        p.IsFilePacked = (FilePackedBox.SelectedIndex = 1)

        'If the case of the INP file must be reserved then the input data correspond
        'to the data from the GUI, else the file names are converted to upper case
        If p.ConvertFileNameToLowerCase Then
            ' With the flag set, the text is kept exactly as typed, untrimmed; otherwise the
            ' folder, executable, parameter file and list file are upper-cased.
            p.WorkingDirectory = CurrentDirectory.Text
            p.ExecutableFile = ExecutableFile.Text
            p.ParameterFile = ParameterFile.Text
            p.ListOutputFile = ListOutputFile.Text
        Else
            p.WorkingDirectory = (CurrentDirectory.Text).ToUpper
            p.ExecutableFile = (ExecutableFile.Text).ToUpper
            p.ParameterFile = (ParameterFile.Text).ToUpper
            p.ListOutputFile = (ListOutputFile.Text).ToUpper
        End If
    End Sub

    '------------------------------------------------------------------------------------
    '----------------------------------- BROWSING VARIOUS ELEMENTS ----------------------
    '------------------------------------------------------------------------------------
    Private Sub Browse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseFolder.Click, _
                                                                             BrowseExe.Click, BrowsePmt.Click
        ' One handler serves the three Browse buttons and tells them apart by sender. Both dialogs
        ' are created on every click, although only one is shown.
        Dim BrowseFileDialog = New OpenFileDialog
        Dim BrowseFolderDialog = New FolderBrowserDialog
        Dim BrowseOK As DialogResult

        'Browse for a DIRECTORY and rewrite the path
        If sender.Equals(BrowseFolder) Then
            ' The dialog starts at the typed folder when it exists, otherwise at the stored
            ' working folder.
            BrowseFolderDialog.RootFolder = Environment.SpecialFolder.MyComputer
            If Directory.Exists(CurrentDirectory.Text) Then
                BrowseFolderDialog.SelectedPath = CurrentDirectory.Text
            Else
                BrowseFolderDialog.SelectedPath = AppParamsInfoCopy.WorkingDirectory
            End If
            BrowseFolderDialog.Description = "Select a Current Working Directory:"
            BrowseOK = BrowseFolderDialog.ShowDialog

            If BrowseOK = Windows.Forms.DialogResult.OK Then
                CurrentDirectory.Text = BrowseFolderDialog.SelectedPath
                ' Setting the text box raises CurrentDirectory_TextChanged, which moves the output
                ' names and writes the config file. The stored value is also updated, so
                ' FormChanged then compares against the folder just picked.
                AppParamsInfoCopy.WorkingDirectory = BrowseFolderDialog.SelectedPath
            End If

            'Browse for a file and rewrite the path
        Else
            ' RestoreDirectory puts the process's current folder back after the dialog closes.
            BrowseFileDialog.FilterIndex = 1
            BrowseFileDialog.RestoreDirectory = True

            ' The two-argument GuessBrowsingFolder lets the dialog fall back to the folder of the
            ' stored path when the typed one is invalid.
            If sender.Equals(BrowseExe) Then
                BrowseFileDialog.Filter = AppName() & " Executable (*.exe)|*.exe|All (*.*)|*.*"
                BrowseFileDialog.InitialDirectory = GuessBrowsingFolder(ExecutableFile.Text, AppParamsInfoCopy.ExecutableFile)
                BrowseFileDialog.Title = "Choose a " & AppName() & " Executable File"
                BrowseOK = BrowseFileDialog.ShowDialog
                If BrowseOK = Windows.Forms.DialogResult.OK Then ExecutableFile.Text = BrowseFileDialog.FileName

            ElseIf sender.Equals(BrowsePmt) Then
                BrowseFileDialog.Filter = AppName() & " Param (*.smg)|*.smg|All (*.*)|*.*"
                BrowseFileDialog.InitialDirectory = GuessBrowsingFolder(ParameterFile.Text, AppParamsInfoCopy.ParameterFile)
                BrowseFileDialog.Title = "Choose a " & AppName() & " Parameter File"
                BrowseOK = BrowseFileDialog.ShowDialog
                If BrowseOK = Windows.Forms.DialogResult.OK Then ParameterFile.Text = BrowseFileDialog.FileName
            End If
        End If
    End Sub

    '------------------------------------------------------------------------------------
    '----------------------------------- SHOW SOME FORMS --------------------------------
    '------------------------------------------------------------------------------------
    Private Sub ShowForm(ByVal AppForm As Form)
        ' ShowDialog blocks until the child form closes, and the form is disposed at once, so each
        ' menu click builds a fresh instance.
        AppForm.ShowDialog()
        AppForm.Dispose()
    End Sub

    '------------------------------------------------------------------------------------
    '----------------------------------- MENU FOR INPUT ---------------------------------
    '------------------------------------------------------------------------------------
    Private Sub SequentialToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SequentialToolStripMenuItem.Click
        Dim OptionsForm As frmProcOptions
        Dim sStep As Boolean = True
        ' Both option menus open frmProcOptions on the shared parameters. This entry passes True
        ' as the second argument, where the Processing Options entry passes False.
        OptionsForm = New frmProcOptions(AppParamsInfoCopy, sStep)
        OptionsForm.GetParametersFrom(AppParamsInfoCopy)
        ShowForm(OptionsForm)
        ' Under Mono the last step's closing leaves this form disabled.
        Me.Enabled = True
    End Sub

    Private Sub ProcessingOptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProcessingOptionsToolStripMenuItem.Click
        Dim OptionsForm As frmProcOptions
        Dim NotsStep As Boolean = False
        ' The same form class as the sequential entry, built with False instead.
        OptionsForm = New frmProcOptions(AppParamsInfoCopy, NotsStep)
        OptionsForm.GetParametersFrom(AppParamsInfoCopy)
        ShowForm(OptionsForm)
    End Sub

    Private Sub OutputFileOptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StationInfoToolStripMenuItem.Click
        Dim NotsStep As Boolean = False
        Dim OutputFileOptionsForm As frmStations
        ' The station form gets Nothing as its first argument, and it works on the shared
        ' parameter object like the other menu forms.
        OutputFileOptionsForm = New frmStations(Nothing, AppParamsInfoCopy, NotsStep)
        OutputFileOptionsForm.GetParametersFrom(AppParamsInfoCopy)
        ShowForm(OutputFileOptionsForm)
    End Sub

    '------------------------------------------------------------------------------------
    '----------------------------------- MENU FOR HELP ----------------------------------
    '------------------------------------------------------------------------------------
    Private Sub AboutPRTMETMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutMenuItem.Click
        My.Forms.AboutForm.ShowDialog()
    End Sub

    Private Sub HelpManualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpManualToolStripMenuItem.Click
        ' The help file is looked for in a "HELP FILES" folder under the executable's folder,
        ' named after the program name plus "Help.chm".
        Dim HelpFile As String = My.Application.Info.DirectoryPath & "\HELP FILES\" & AppName() & "Help.chm"

        ' Without this test a missing file would reach Help.ShowHelp; here the user gets a message
        ' instead.
        If File.Exists(HelpFile) Then
            Help.ShowHelp(Me, HelpFile)
        Else
            MsgBox("Help file " & HelpFile & " can not be found", MsgBoxStyle.Exclamation)
        End If
    End Sub

    '------------------------------------------------------------------------------------
    '----------------------------------- MENU FOR UTILITIES -----------------------------
    '------------------------------------------------------------------------------------
    Private Sub ViewFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewFileToolStripMenuItem.Click
        ' Lets the user pick a list, input or data file and opens it in the text editor named in
        ' the parameters. If that editor is missing, the user may choose another executable, which
        ' then replaces the stored editor.
        Dim OpenFileDialog As OpenFileDialog
        Dim OpenProgramm As OpenFileDialog
        Dim SEInfo As New Diagnostics.Process
        Dim OpenProgrammAnswer As MsgBoxResult
        OpenFileDialog = New OpenFileDialog
        OpenProgramm = New OpenFileDialog
        OpenFileDialog.FilterIndex = 1
        OpenFileDialog.Filter = "List (*.lst)|*.lst|Input (*.inp)|*.inp|Data (*.dat)|*.dat|All (*.*)|*.*"
        OpenFileDialog.InitialDirectory = GuessBrowsingFolder(CurrentDirectory.Text)
        OpenFileDialog.Title = "Choose a file to view or edit"

        If OpenFileDialog.ShowDialog = DialogResult.OK Then
            SEInfo.StartInfo.FileName = AppParamsInfoCopy.TextEditor
            ' The quotes keep a file path with spaces as one argument to the editor.
            SEInfo.StartInfo.Arguments = """" & OpenFileDialog.FileName & """"

            ' The editor must be a full path to an existing file; a bare name that would only be
            ' found on the search path fails this test.
            If File.Exists(SEInfo.StartInfo.FileName) Then
                SEInfo.Start()
            Else
                OpenProgrammAnswer = MsgBox("Can not found " & AppParamsInfoCopy.TextEditor & _
                                            " Would you like to give another location", MsgBoxStyle.YesNo)
                If OpenProgrammAnswer = MsgBoxResult.Yes Then
                    OpenProgramm.FilterIndex = 1
                    OpenProgramm.Filter = "Notepad (*.exe)|*.exe|All (*.*)|*.*"
                    OpenProgramm.InitialDirectory = GuessBrowsingFolder(CurrentDirectory.Text)
                    If OpenProgramm.ShowDialog = DialogResult.OK Then
                        SEInfo.StartInfo.FileName = OpenProgramm.FileName
                        ' The new editor is kept in the shared parameters, so later views in this
                        ' session start it directly.
                        AppParamsInfoCopy.TextEditor = OpenProgramm.FileName
                        SEInfo.Start()
                    End If
                End If
            End If
        End If
    End Sub


    Private Sub ViewMapsCALVIEWToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewMapsCALVIEWToolStripMenuItem.Click
        ' The viewer is expected in a Calview folder that sits beside the application's folder.
        ' For example, an application in C:\Suite\Smerge gives C:\Suite\Calview\.
        Dim CalviewPath As String = Directory.GetParent(My.Application.Info.DirectoryPath).FullName & "\Calview\"
        Dim SEInfo As New Diagnostics.Process
        Dim CalviewCFG As ConfigFileInfo

        ' Without the folder, the config file below could not be opened.
        If Not Directory.Exists(CalviewPath) Then
            MsgBox("Unable to find folder " & CalviewPath)
            Exit Sub
        End If

        ' Errors from reading or writing the viewer's config file, or from starting it, end up as
        ' a message box instead of an unhandled exception.
        Try
            CalviewCFG = New ConfigFileInfo(CalviewPath & "CALVIEW.CFG")
            With CalviewCFG
                ' The viewer's configuration file gets the current working folder before launch.
                .WorkDir = GuessBrowsingFolder(CurrentDirectory.Text)
                .Update()
            End With

            ' The config file is updated before this test, so it has been changed even when the
            ' executable turns out to be missing.
            SEInfo.StartInfo.FileName = CalviewPath & "CALVIEW.EXE"
            If File.Exists(SEInfo.StartInfo.FileName) Then
                SEInfo.Start()
            Else
                MsgBox("Unable to find" & SEInfo.StartInfo.FileName & "file", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    '------------------------------------------------------------------------------------
    Private Function SaveControlFile(Optional ByVal SaveAs As Boolean = False) As Boolean
        ' Writes the parameters to the control file and returns False only when the user cancels
        ' the dialog. The dialog is shown when nothing has been saved yet (ControlFile still
        ' "Untitled") or when SaveAs is asked for; otherwise the known file is overwritten
        ' silently.
        Dim SaveFileDialog = New SaveFileDialog

        'Save any existing parameters into the control file
        'First display a FILE SAVE DIALOG BOX
        If AppParamsInfoCopy.ControlFile = "Untitled" Or SaveAs Then
            ' Save As allows any extension, while a first save proposes the program name in lower
            ' case plus ".inp" and filters to .inp only.
            SaveFileDialog.FilterIndex = 1
            SaveFileDialog.RestoreDirectory = True
            SaveFileDialog.InitialDirectory = GuessBrowsingFolder(AppParamsInfoCopy.WorkingDirectory)
            If SaveAs Then
                SaveFileDialog.Filter = AppName() & " Input (*.inp)|*.inp|All (*.*)|*.*"
                SaveFileDialog.Title = "Save " & AppName() & " Input file As"
            Else
                SaveFileDialog.FileName = AppName().ToLower & ".inp"
                SaveFileDialog.Filter = AppName() & " Input (*.inp)|*.inp"
                SaveFileDialog.Title = "Choose a " & AppName() & " Input File Name"
            End If

            If SaveFileDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                AppParamsInfoCopy.Save(SaveFileDialog.FileName)
                ' The caption always shows ".inp", whatever extension the chosen file has.
                Me.Text = Path.GetFileNameWithoutExtension(SaveFileDialog.FileName) & ".inp - " & AppName()
                AppParamsInfoCopy.ControlFile = SaveFileDialog.FileName
            Else
                ' On cancel, ParamsEdited is left as it was, so the user is still asked to save
                ' later.
                Return False
            End If

            'If the control file has already been saved once then save the changes silently
        Else
            ' Known control files are rewritten with no prompt and no overwrite warning.
            AppParamsInfoCopy.Save(AppParamsInfoCopy.ControlFile)
        End If
        ' Reached only after a save; this lets New, Open and closing skip their save prompt
        ' afterwards.
        AppParamsInfoCopy.ParamsEdited = False
        Return True
    End Function

    '------------------------------------------------------------------------------------
    Private Sub MenuNewFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuNewFile.Click
        ' Resets the form to the configuration defaults. When parameters were edited, the user may
        ' save first, and Cancel aborts.
        Dim Answer As MsgBoxResult
        Dim FormHasChanged As Boolean

        'Check if the parameters or the form has changed and whether that change has been saved or not
        FormHasChanged = FormChanged()
        ' FormChanged, just called, may have set ParamsEdited, so typed changes that were never
        ' saved also bring up the prompt.
        If AppParamsInfoCopy.ParamsEdited Then
            'If the control file has been already opened and edited give the choices to save and open a new file
            Answer = MsgBox("The parameters in the " & AppParamsInfoCopy.ControlFile & " control file have been changed, do you want to save it?", MsgBoxStyle.YesNoCancel, "Save control file")
            If Answer = MsgBoxResult.Yes Then
                'If saving is desired then the validity of the parameters will be checked and saved
                'in a file, if the saving is cancelled, returns to the main screen
                If ParametersCorrect() Then
                    ' If the inputs are invalid, ParametersCorrect has already shown why, and the
                    ' form stays as it is without being reset.
                    CopyParametersTo(AppParamsInfoCopy)
                    If Not SaveControlFile() Then Exit Sub
                    ' A failed config update stops the reset, so the edited values stay on screen.
                    If Not AppParamsInfoCopy.UpdateCALPROConfig Then Exit Sub
                    ' Initialise refills the shared object from the config file, and
                    ' GetParametersFrom redraws the controls from it.
                    AppParamsInfoCopy.Initialise(ConfigFileCopy)
                    GetParametersFrom(AppParamsInfoCopy)
                End If
            Else
                ' Cancel leaves everything as it is.
                If Answer = MsgBoxResult.Cancel Then
                    Exit Sub
                    'If saving is NOT desired, then the application initial parameters are read from 
                    'the configuration file and a fresh page is ready to be written in
                ElseIf Answer = MsgBoxResult.No Then
                    AppParamsInfoCopy.Initialise(ConfigFileCopy)
                    GetParametersFrom(AppParamsInfoCopy)
                End If
            End If
        Else
            ' With nothing edited, the reset happens without asking.
            AppParamsInfoCopy.Initialise(ConfigFileCopy)
            GetParametersFrom(AppParamsInfoCopy)
        End If
    End Sub


    Private Sub MenuSaveFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSaveFile.Click
        'If the parameters are valid save the file
        If ParametersCorrect() Then
            ' The inputs are copied only after they pass validation. SaveControlFile may show a
            ' dialog, and its result is not checked here.
            CopyParametersTo(AppParamsInfoCopy)
            SaveControlFile()
        End If
    End Sub

    Private Sub MenuSaveAsFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSaveAsFile.Click
        If ParametersCorrect() Then
            CopyParametersTo(AppParamsInfoCopy)
            ' True forces the file dialog even when a control file is already known.
            SaveControlFile(True)
        End If
    End Sub

    Private Sub MenuExitFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuExitFile.Click
        Me.Close()
    End Sub

    '------------------------------------------------------------------------------------
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Asks to save when parameters were edited, and keeps the form open (e.Cancel) when the
        ' user cancels or validation fails. Exiting from the menu goes through here as well, via
        ' Me.Close.
        Dim MsgBoxAnswer As MsgBoxResult
        Dim SaveFileDialog As New SaveFileDialog
        Dim FormHasChanged As Boolean

        ' Called first so that typed changes also set ParamsEdited before the test below.
        FormHasChanged = FormChanged()
        ' Answering No lets the form close without saving anything.
        If AppParamsInfoCopy.ParamsEdited Then
            'If the form has changed then the option of saving should be available
            MsgBoxAnswer = MsgBox("Do you want to save the changes before exiting?", MsgBoxStyle.YesNoCancel)

            If MsgBoxAnswer = MsgBoxResult.Yes Then
                ' With Yes but no difference between the controls and the stored values, nothing
                ' is written and the form closes.
                If FormHasChanged Then
                    'If the user wants to save then the parameters will be first validated and
                    'recorded in the configuration file and in the control file
                    'If at any moment the operation fails or is canceled, the exiting will be cancelled
                    If ParametersCorrect() Then
                        CopyParametersTo(AppParamsInfoCopy)
                        ' The working folder, executable and parameter file are written to the
                        ' config file, so the next start-up shows them.
                        ConfigFileCopy.WorkDir = AppParamsInfoCopy.WorkingDirectory
                        ConfigFileCopy.Replace("SMERGE_EXE", AppParamsInfoCopy.ExecutableFile)
                        ConfigFileCopy.Replace("SMERGE_PARAM", AppParamsInfoCopy.ParameterFile)
                        ConfigFileCopy.Update()
                        If Not ConfigFileCopy.IsWriteOk Then MsgBox(ConfigFileCopy.ErrorMessage, MsgBoxStyle.Exclamation)
                        ' A config write error is reported but does not stop closing; only a
                        ' cancelled save dialog does.
                        If Not SaveControlFile() Then e.Cancel = True
                    Else
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
            ElseIf MsgBoxAnswer = MsgBoxResult.Cancel Then
                e.Cancel = True
                Exit Sub
            End If
        End If
    End Sub

    '--------------------------------------------------------------------------------------------
    Private Sub MenuOpenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuOpenFile.Click
        ' Offers to save edited parameters, then loads an .inp control file chosen by the user
        ' into the shared object and the form.
        Dim MsgBoxAnswer As MsgBoxResult
        Dim OpenFileDialog As New OpenFileDialog

        ' FormChanged is not called first here, so only a ParamsEdited already set elsewhere
        ' brings up the prompt.
        If AppParamsInfoCopy.ParamsEdited Then
            'If the control file has been already opened and edited give the choices to save and open a new file
            MsgBoxAnswer = MsgBox("The parameters in the " & AppParamsInfoCopy.ControlFile & " control file have been changed, do you want to save it?", _
                                   MsgBoxStyle.YesNoCancel, "Save control file")

            'We do want to save
            If MsgBoxAnswer = MsgBoxResult.Yes Then
                'The parameters are validated before saving
                If Not ParametersCorrect() Then
                    Exit Sub
                Else
                    CopyParametersTo(AppParamsInfoCopy)
                    If Not SaveControlFile() Then Exit Sub
                    'Update the configuration file
                    If Not AppParamsInfoCopy.UpdateCALPROConfig Then Exit Sub
                End If
            ElseIf MsgBoxAnswer = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If
        ' The dialog opens near the typed working folder, or the stored one as a fallback.
        OpenFileDialog.FilterIndex = 1
        OpenFileDialog.RestoreDirectory = True
        OpenFileDialog.Filter = AppName() & " Input (*.inp)|*.inp|All (*.*)|*.*"
        OpenFileDialog.InitialDirectory = GuessBrowsingFolder(CurrentDirectory.Text)
        OpenFileDialog.Title = "Choose a " & AppName() & " Input File Name"

        If OpenFileDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ' Resetting from the config file first means the new file is read into a fresh set of
            ' defaults, not into the old values.
            AppParamsInfoCopy.Initialise(ConfigFileCopy)
            If AppParamsInfoCopy.Read(OpenFileDialog.FileName) Then
                ' The working folder becomes the folder that holds the opened file.
                AppParamsInfoCopy.WorkingDirectory = Path.GetDirectoryName(OpenFileDialog.FileName)
                ' Marked as edited straight after opening, so a later New, Open or close asks to
                ' save.
                AppParamsInfoCopy.ParamsEdited = True
                AppParamsInfoCopy.ControlFile = OpenFileDialog.FileName
                GetParametersFrom(AppParamsInfoCopy)
            End If
        End If

    End Sub

    '------------------------------------------------------------------------------------
    '----------------------------------- MENU FOR RUN -----------------------------------
    '------------------------------------------------------------------------------------
    Private Sub RunAppToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunAppToolStripMenuItem.Click
        ' Validates and saves the parameters, then writes a batch file named "run_" plus the
        ' lower-case program name plus ".bat" into the working folder and starts it. The batch
        ' file changes to that folder, runs the executable with the control file, and pauses.
        Dim BatchName As String = "run_" & AppName().ToLower & ".bat"
        Dim SEInfo As New Diagnostics.Process
        Dim MsgBoxAnswer As MsgBoxResult
        Dim BatchLines As String
        Dim RunAppDirectory As String

        ' Any validation failure stops the run before anything is written.
        If ParametersCorrect() Then
            CopyParametersTo(AppParamsInfoCopy)

            ' Declining to overwrite an existing list file stops the run before anything is saved.
            If IO.File.Exists(AppParamsInfoCopy.ListOutputFile) Then
                MsgBoxAnswer = MsgBox("The List output file " & ListOutputFile.Text & " already exists, do you want to overwrite it?", MsgBoxStyle.YesNo)
                If MsgBoxAnswer = MsgBoxResult.No Then Exit Sub
            End If

            'Save the parameters in the control file
            If Not SaveControlFile() Then Exit Sub

            'Copy the current directory - short form
            If Strings.Right(AppParamsInfoCopy.WorkingDirectory, 1) <> "\" Then
                ' The trailing "\" is added only when missing, so the batch file name can be
                ' appended directly, as in "C:\Work\" plus "run_x.bat".
                RunAppDirectory = GetShortPathName(AppParamsInfoCopy.WorkingDirectory, DirectoryPathLength.WindowsXP) & "\"
            Else
                RunAppDirectory = GetShortPathName(AppParamsInfoCopy.WorkingDirectory, DirectoryPathLength.WindowsXP)
            End If

            'Create the batch file 
            BatchLines = Strings.Left(RunAppDirectory, 2) & vbCrLf
            ' The line before this one is the first two characters of the folder, such as "C:",
            ' which switches drive so the cd line works across drives.
            BatchLines += "cd " & Chr(34) & RunAppDirectory & Chr(34) & vbCrLf
            BatchLines += Chr(34) & GetShortPathName(AppParamsInfoCopy.ExecutableFile, DirectoryPathLength.WindowsXP) & Chr(34) & " "
            ' The control file goes with its short path, so it is found wherever it was saved; the
            ' cd line above sets the folder the run works in.
            BatchLines += GetShortPathName(AppParamsInfoCopy.ControlFile, DirectoryPathLength.WindowsXP) & vbCrLf
            ' The pause keeps the console window open so the run's messages can be read.
            BatchLines += "pause"

            Try
                ' Write or start errors are shown in a message box instead of stopping the
                ' program.
                File.WriteAllText(RunAppDirectory & BatchName, BatchLines)

                'Launch the batch
                SEInfo.StartInfo.FileName = RunAppDirectory & BatchName

                If File.Exists(SEInfo.StartInfo.FileName) Then
                    SEInfo.Start()
                Else
                    MsgBox("Unable to find" & SEInfo.StartInfo.FileName & "file", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If

            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs on every change to the folder text, including each keystroke, but acts only when the
    ''' text names an existing folder. The output boxes then keep their file names but move into
    ''' that folder. For example, "D:\Runs" with "C:\old\out.dat" gives "D:\Runs\out.dat".
    ''' </summary>
    Private Sub CurrentDirectory_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CurrentDirectory.TextChanged
        If Directory.Exists(CurrentDirectory.Text) Then
            ' This test avoids a doubled "\" when the typed folder already ends with one.
            If Strings.Right(Trim(CurrentDirectory.Text), 1) = "\" Then
                DataOutputFile.Text = CurrentDirectory.Text & Path.GetFileName(DataOutputFile.Text)
                ListOutputFile.Text = CurrentDirectory.Text & Path.GetFileName(ListOutputFile.Text)
            Else
                DataOutputFile.Text = CurrentDirectory.Text & "\" & Path.GetFileName(DataOutputFile.Text)
                ListOutputFile.Text = CurrentDirectory.Text & "\" & Path.GetFileName(ListOutputFile.Text)
            End If
            ' The config file is rewritten at once, without waiting for a save.
            ConfigFileCopy.WorkDir = CurrentDirectory.Text
            ConfigFileCopy.Update()
        End If
    End Sub

End Class
