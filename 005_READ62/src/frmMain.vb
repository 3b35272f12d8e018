' Edits, saves and runs the parameter set for the program named by Utils.AppName: working folder,
' executable, parameter file, list and data output files, output format and file-name case. Two
' fields hold the shared state: ConfigFileCopy, built on CALPRO.CFG in the application folder, and
' AppParamsInfoCopy, which Initialise fills from that config. GetParametersFrom copies the
' parameters into the boxes. Edits stay in the boxes until FormChanged compares them and sets
' ParamsEdited. Saving always runs ParametersCorrect, then CopyParametersTo, then SaveControlFile.
' New, Open and closing ask to save first while ParamsEdited is set, and Run writes a batch file
' into the working folder and starts it.
Imports System.IO
Public Class frmMain
    ''' <summary>
    ''' Shows the form modally and disposes it once the user closes it, so each menu handler must
    ''' build a new form instance for every call.
    ''' </summary>
    Private Sub ShowForm(ByVal AppForm As Form)
        AppForm.ShowDialog()
        AppForm.Dispose()
    End Sub

    ''' <summary>
    ''' Parameter set the form edits; it is passed to every options form opened from the menus, and
    ''' GetParametersFrom replaces it with the object it is given.
    ''' </summary>
    Private AppParamsInfoCopy As AppParamsInfo
    ''' <summary>
    ''' Config object on CALPRO.CFG; Initialise reads defaults from it, while the directory
    ''' TextChanged handler and form closing write values back to it.
    ''' </summary>
    Private ConfigFileCopy As ConfigFileInfo

    ''' <summary>
    ''' Order matters: the config object must exist before Initialise reads it and before
    ''' GetParametersFrom sets CurrentDirectory.Text, because that raises TextChanged, which writes
    ''' to ConfigFileCopy. GetParametersFrom must also follow InitializeComponent, which creates the
    ''' boxes it fills.
    ''' </summary>
    Sub New()
        'Read62.exe is usually in the Bin folder under the application folder
        'Copy the AppParamsInfo object
        'set the sApp initialisation file to be the CALPRO.CFG
        ConfigFileCopy = New ConfigFileInfo(My.Application.Info.DirectoryPath + "\CALPRO.CFG")

        'and load all the parameters according to the sApp defaults
        AppParamsInfoCopy = New AppParamsInfo
        AppParamsInfoCopy.Initialise(ConfigFileCopy)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        'load the parameters into the form
        GetParametersFrom(AppParamsInfoCopy)
    End Sub

    ''' <summary>
    ''' Picks a start folder for a dialog from box text. Empty text gives WorkingDirectory, a folder
    ''' gives its full path, and a file path gives its folder when that folder exists; otherwise
    ''' WorkingDirectory. Example: "C:\Data\run.inp", where C:\Data exists, fails the folder test
    ''' and returns "C:\Data".
    ''' </summary>
    Function GuessBrowsingFolder(ByVal FileName As String) As String
        FileName = Trim(FileName)
        If Len(FileName) = 0 Then
            'Return the open file location saved in AppParamsInfo
            Return AppParamsInfoCopy.WorkingDirectory
        End If
        ' Appending "\" makes the text be tested as a folder, and GetFullPath keeps that trailing
        ' backslash in the result.
        If Directory.Exists(FileName & "\") Then
            'Return the current content of the CurrentDirectory TextBox
            Return Path.GetFullPath(FileName & "\")
        End If
        If Directory.Exists(Path.GetDirectoryName(FileName)) Then
            'Return the current content of the CurrentFile TextBox
            Return Path.GetDirectoryName(FileName)
        End If
        'Return the open file location saved in AppParamsInfo
        Return AppParamsInfoCopy.WorkingDirectory
    End Function


    ''' <summary>
    ''' Same steps as the one-argument form, but before falling back to WorkingDirectory it tries
    ''' the folder of the stored path that Browse_Click passes in. Empty box text returns
    ''' WorkingDirectory at once without trying that stored path.
    ''' </summary>
    Function GuessBrowsingFolder(ByVal Info As String, ByVal FileNameFromConfigFile As String) As String

        Info = Trim(Info)
        If Len(Info) = 0 Then
            'Return the open file location saved in AppParamsInfo
            Return AppParamsInfoCopy.WorkingDirectory
        End If
        If Directory.Exists(Info & "\") Then
            'Return the current content of the CurrentDirectory TextBox
            Return Path.GetFullPath(Info & "\")
        End If
        If Directory.Exists(Path.GetDirectoryName(Info)) Then
            'Return the current content of the CurrentFile TextBox
            Return Path.GetDirectoryName(Info)
        End If
        If Directory.Exists(Path.GetDirectoryName(FileNameFromConfigFile)) Then
            Return Path.GetDirectoryName(FileNameFromConfigFile)
        End If
        'Return the open file location saved in AppParamsInfo
        Return AppParamsInfoCopy.WorkingDirectory

    End Function


    ''' <summary>
    ''' Adopts the given parameter object as the form's own and fills the title, menu texts and
    ''' every box from it. ConvertFileNameToLowerCase decides which case button is checked and
    ''' whether the path boxes show lowercased or uppercased text, so the boxes can differ in case
    ''' from the stored values.
    ''' </summary>
    Sub GetParametersFrom(ByVal p As AppParamsInfo)
        AppParamsInfoCopy = p
        Me.Text = Path.GetFileNameWithoutExtension(AppParamsInfoCopy.ControlFile) + ".inp - " + Utils.AppName
        Me.Text = p.ControlFile + " - " + Utils.AppName()
        Label1.Text = Utils.AppName + " General Information"
        AboutMenuItem.Text = "About " + Utils.AppName()
        HelpManualToolStripMenuItem.Text = Utils.AppName() + " Help"
        RunAppToolStripMenuItem.Text = "Run " + Utils.AppName()
        ' The "No" button stands for lowercase: its Checked state mirrors
        ' ConvertFileNameToLowerCase, and CopyParametersTo reads it back the same way.
        If (AppParamsInfoCopy.ConvertFileNameToLowerCase) Then
            ConvertToUpperCaseButtonYes.Checked = False
            ConvertToUpperCaseButtonNo.Checked = True
            ' Setting this box raises TextChanged, which rebuilds both output boxes inside the
            ' folder; the two lines after it then write the stored output names back, so those
            ' names survive.
            CurrentDirectory.Text = AppParamsInfoCopy.WorkingDirectory.ToLower
            ExecutableFile.Text = AppParamsInfoCopy.ExecutableFile.ToLower
            ParameterFile.Text = AppParamsInfoCopy.ParameterFile.ToLower
            ListOutputFile.Text = AppParamsInfoCopy.ListOutputFile.ToLower
            DataOutputFileBox.Text = AppParamsInfoCopy.DataOutputFile.ToLower
        Else
            ConvertToUpperCaseButtonYes.Checked = True
            ConvertToUpperCaseButtonNo.Checked = False
            CurrentDirectory.Text = AppParamsInfoCopy.WorkingDirectory.ToUpper
            ExecutableFile.Text = AppParamsInfoCopy.ExecutableFile.ToUpper
            ParameterFile.Text = AppParamsInfoCopy.ParameterFile.ToUpper
            ListOutputFile.Text = AppParamsInfoCopy.ListOutputFile.ToUpper
            DataOutputFileBox.Text = AppParamsInfoCopy.DataOutputFile.ToUpper
        End If
        ' The stored format number is used directly as the combo index, so it must fall within the
        ' combo's items or the ComboBox throws.
        DataOutputFileFormatBox.SelectedIndex = AppParamsInfoCopy.DataOutputFileFormat
    End Sub

    ''' <summary>
    ''' Compares each trimmed box with its stored value, plus the format index and the case button,
    ''' and returns True on the first difference. Example: box "C:\WORK " against stored "c:\work"
    ''' counts as unchanged.
    ''' </summary>
    Private Function FormChanged() As Boolean
        ' The names are compared case-insensitively, as the boxes show them in the chosen case.
        If (Trim(CurrentDirectory.Text).ToLower <> AppParamsInfoCopy.WorkingDirectory.ToLower _
              Or Trim(ExecutableFile.Text).ToLower <> AppParamsInfoCopy.ExecutableFile.ToLower _
              Or Trim(ParameterFile.Text).ToLower <> AppParamsInfoCopy.ParameterFile.ToLower _
              Or Trim(ListOutputFile.Text).ToLower <> AppParamsInfoCopy.ListOutputFile.ToLower _
              Or Trim(DataOutputFileBox.Text).ToLower <> AppParamsInfoCopy.DataOutputFile.ToLower _
              Or ((DataOutputFileFormatBox.SelectedIndex <> AppParamsInfoCopy.DataOutputFileFormat)) _
              Or ((ConvertToUpperCaseButtonNo.Checked <> AppParamsInfoCopy.ConvertFileNameToLowerCase))) Then
            ' A difference sets ParamsEdited as a side effect; a False result never clears it,
            ' only a successful SaveControlFile does, so New and Open call this just for the flag.
            AppParamsInfoCopy.ParamsEdited = True
            Return True
        End If
        Return False
    End Function


    ''' <summary>
    ''' Checks the boxes in a fixed order and stops at the first failure with a message. The working
    ''' folder may be created on request. The executable and parameter files must exist, but the
    ''' list and data output names only need to be non-empty.
    ''' </summary>
    Private Function ParametersCorrect() As Boolean
        Dim Reply As Microsoft.VisualBasic.MsgBoxResult
        Dim NewDirectory As DirectoryInfo

        'We check that all necessary parameters are valid
        If (Len(Trim(CurrentDirectory.Text)) = 0) Then
            MsgBox("Please specify a current working directory ", vbExclamation)
            Return False
        End If
        ' A missing folder is offered for creation; answering No fails the whole check.
        If (Not Directory.Exists(CurrentDirectory.Text)) Then
            Reply = _
                  MsgBox("The current working directory " + CurrentDirectory.Text + " does not exist, would you like to create it?", _
                        MsgBoxStyle.YesNo)
            If (Reply = vbYes) Then
                ' The result of CreateFolder is checked both for Nothing and for a folder that
                ' still does not exist before it is used.
                NewDirectory = Utils.CreateFolder(CurrentDirectory.Text)
                If (NewDirectory Is Nothing OrElse Not (NewDirectory.Exists)) Then
                    MsgBox("Unable to create specified directory, the name must be invalid" + CurrentDirectory.Text _
                              + "please specify a valid directory name", vbExclamation)
                    Return False
                Else
                    ' The handler moves the output boxes into the new folder and writes it to the config
                    ' file; it is called here too, since the same text raises no TextChanged.
                    CurrentDirectory.Text = NewDirectory.FullName
                    CurrentDirectory_TextChanged(CurrentDirectory, EventArgs.Empty)
                End If
            Else
                Return False
            End If
        End If

        If (Len(Trim(ExecutableFile.Text)) = 0) Then
            MsgBox("Please specify a " + Utils.AppName() + " executable file ", vbExclamation)
            Return False
        End If
        If (Not File.Exists(ExecutableFile.Text)) Then
            MsgBox("The " + Utils.AppName() + " executable file " & ExecutableFile.Text & " can not be found", vbExclamation)
            Return False
        End If
        If (Len(Trim(ParameterFile.Text)) = 0) Then
            MsgBox("Please specify a " + Utils.AppName() + " parameter file ", vbExclamation)
            Return False
        End If
        If (Not (File.Exists(ParameterFile.Text))) Then
            MsgBox("The " + Utils.AppName() & " parameter file " & ParameterFile.Text & " can not be found", vbExclamation)
            Return False
        End If
        If (Len(Trim(ListOutputFile.Text)) = 0) Then
            MsgBox("Please specify a " + Utils.AppName() + " list file ", vbExclamation)
            Return False
        End If
        If (Len(Trim(DataOutputFileBox.Text)) = 0) Then
            MsgBox("Please specify a " + Utils.AppName() + " data output file ", vbExclamation)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Writes the boxes back into the given parameter object, the reverse of GetParametersFrom.
    ''' ConvertFileNameToLowerCase is set first because the later case branch reads it from the
    ''' object.
    ''' </summary>
    Private Sub CopyParametersTo(ByVal p As AppParamsInfo)

        p.ConvertFileNameToLowerCase = ConvertToUpperCaseButtonNo.Checked
        p.WorkingDirectory = Utils.GetLongPathName(Trim(CurrentDirectory.Text), Utils.DirectoryPathLength.WindowsXP) 'for Tuflow directive
        p.ExecutableFile = Utils.GetLongPathName(Trim(ExecutableFile.Text), Utils.DirectoryPathLength.WindowsXP) 'for Tuflow directive
        p.ParameterFile = Utils.GetLongPathName(Trim(ParameterFile.Text), Utils.DirectoryPathLength.WindowsXP) 'for Tuflow directive
        p.ListOutputFile = Trim(ListOutputFile.Text)
        p.DataOutputFile = Trim(DataOutputFileBox.Text)
        If (p.ConvertFileNameToLowerCase) Then
            p.WorkingDirectory = CurrentDirectory.Text
            p.ExecutableFile = ExecutableFile.Text
            p.ParameterFile = ParameterFile.Text
            p.ListOutputFile = ListOutputFile.Text
        Else
            p.WorkingDirectory = CurrentDirectory.Text.ToUpper
            p.ExecutableFile = ExecutableFile.Text.ToUpper
            p.ParameterFile = ParameterFile.Text.ToUpper
            p.ListOutputFile = ListOutputFile.Text.ToUpper
        End If

        ' The combo index is stored as the format number, and it is -1 when no item is selected.
        p.DataOutputFileFormat = DataOutputFileFormatBox.SelectedIndex
    End Sub


    ''' <summary>
    ''' One handler serves three buttons, told apart by sender. The folder button opens a folder
    ''' browser and the other two open file dialogs. A chosen file only changes its box; the stored
    ''' value follows later through CopyParametersTo.
    ''' </summary>
    Private Sub Browse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles BrowseFolder.Click, BrowseExe.Click, BrowsePmt.Click
        Dim OFD As OpenFileDialog
        OFD = New OpenFileDialog
        Dim BFD As FolderBrowserDialog
        BFD = New FolderBrowserDialog
        If (sender.Equals(BrowseFolder)) Then
            BFD.RootFolder = Environment.SpecialFolder.MyComputer
            ' The browser starts in the folder typed in the box when it exists, otherwise in the
            ' stored working folder.
            If (Directory.Exists(CurrentDirectory.Text)) Then
                BFD.SelectedPath = CurrentDirectory.Text
            Else
                BFD.SelectedPath = AppParamsInfoCopy.WorkingDirectory
            End If

            BFD.Description = "Select a Current Working Directory:"
            If (BFD.ShowDialog = Windows.Forms.DialogResult.OK) Then
                CurrentDirectory.Text = BFD.SelectedPath
                ' The stored folder is updated at once, so FormChanged sees no folder difference.
                ' The box change still raises TextChanged, which moves the output boxes and writes
                ' the config.
                AppParamsInfoCopy.WorkingDirectory = BFD.SelectedPath
            End If
        Else
            OFD.FilterIndex = 1 'needed for cancel to work
            ' RestoreDirectory makes the dialog put the process current directory back after it
            ' closes.
            OFD.RestoreDirectory = True

            If (sender.Equals(BrowseExe)) Then
                OFD.Filter = Utils.AppName() & " Executable (*.exe)|*.exe|All (*.*)|*.*"
                ' Starts in the folder of the typed executable, else that of the stored one, else
                ' the working folder.
                OFD.InitialDirectory = GuessBrowsingFolder(Me.ExecutableFile.Text, AppParamsInfoCopy.ExecutableFile)
                OFD.Title = "Choose a " & Utils.AppName() & " Executable File"
                If (OFD.ShowDialog = Windows.Forms.DialogResult.OK) Then
                    ExecutableFile.Text = OFD.FileName
                End If
            ElseIf sender.Equals(BrowsePmt) Then
                OFD.Filter = Utils.AppName() & " Param (*.smg)|*.smg|All (*.*)|*.*"
                OFD.InitialDirectory = GuessBrowsingFolder(ParameterFile.Text, AppParamsInfoCopy.ParameterFile)
                OFD.Title = "Choose a " & Utils.AppName() & " Parameter File"
                If (OFD.ShowDialog = Windows.Forms.DialogResult.OK) Then
                    ParameterFile.Text = OFD.FileName
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens the processing options form like ProcessingOptionsToolStripMenuItem_Click, except that
    ''' True is passed as the second constructor argument.
    ''' </summary>
    Private Sub SequentialToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SequentialToolStripMenuItem.Click
        Dim frmProcOptions1 As frmProcOptions
        Dim Flag As Boolean
        Flag = True
        frmProcOptions1 = New frmProcOptions(AppParamsInfoCopy, Flag)
        frmProcOptions1.GetParametersFrom(AppParamsInfoCopy)
        ShowForm(frmProcOptions1)
        ' Under Mono the last step's closing leaves this form disabled.
        Me.Enabled = True
    End Sub

    Private Sub ProcessingOptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProcessingOptionsToolStripMenuItem.Click
        Dim frmProcOptions1 As frmProcOptions
        Dim Flag As Boolean
        Flag = False
        frmProcOptions1 = New frmProcOptions(AppParamsInfoCopy, Flag)
        frmProcOptions1.GetParametersFrom(AppParamsInfoCopy)
        ShowForm(frmProcOptions1)
    End Sub

    ''' <summary>
    ''' Nothing is passed as the first constructor argument, with False as the flag; the parameters
    ''' are loaded into the form before it is shown.
    ''' </summary>
    Private Sub SoundingOptionsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StationInfoToolStripMenuItem.Click
        Dim SO As frmSoundingOptions
        Dim Flag As Boolean
        Dim SiteInfo As frmProcOptions = Nothing
        Flag = False
        SO = New frmSoundingOptions(SiteInfo, AppParamsInfoCopy, Flag)
        SO.GetParametersFrom(AppParamsInfoCopy)
        ShowForm(SO)
    End Sub

    ''' <summary>
    ''' Same pattern as the sounding options handler, passing Nothing and False to frmSoundingSub's
    ''' constructor.
    ''' </summary>
    Private Sub SoundingSubstituteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SoundingSubstituteToolStripMenuItem.Click
        Dim SS As frmSoundingSub
        Dim Flag As Boolean
        Dim SiteInfo As frmSoundingOptions = Nothing
        Flag = False
        SS = New frmSoundingSub(SiteInfo, AppParamsInfoCopy, Flag)
        SS.GetParametersFrom(AppParamsInfoCopy)
        ShowForm(SS)
    End Sub


    Private Sub AboutMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AboutMenuItem.Click
        ' Uses the default AboutForm instance and does not dispose it, so the same form is shown
        ' again on each click.
        AboutForm.ShowDialog()
    End Sub

    Private Sub HelpManualToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HelpManualToolStripMenuItem.Click
        Dim HelpFile As String
        ' Builds the path from the application folder; for an application name N the file looked
        ' for is "<app folder>\HELP FILES\NHelp.chm".
        HelpFile = My.Application.Info.DirectoryPath + "\HELP FILES\" + Utils.AppName() + "Help.chm"
        If (File.Exists(HelpFile)) Then
            Help.ShowHelp(Me, HelpFile)
        Else
            MsgBox("Help file " + HelpFile + " can not be found", MsgBoxStyle.Exclamation)
        End If
    End Sub

    'used to view text file that are not shown by sApp.
    Private Sub ViewFileToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ViewFileToolStripMenuItem.Click
        ' Opens a chosen list, input, data or other file in the editor stored in TextEditor. If
        ' that editor cannot be found, the user may pick another executable.
        Dim OFD, FindOFD As OpenFileDialog
        OFD = New OpenFileDialog
        FindOFD = New OpenFileDialog
        Dim TextEditorProcess As Process
        TextEditorProcess = New Process
        Dim Reply As MsgBoxResult

        OFD.FilterIndex = 1 'needed for cancel to work
        OFD.Filter = "List (*.lst)|*.lst|Input (*.inp)|*.inp|Data (*.dat)|*.dat|All (*.*)|*.*"
        OFD.InitialDirectory = GuessBrowsingFolder(CurrentDirectory.Text)
        OFD.Title = "Choose a file to view or edit"
        If (OFD.ShowDialog = Windows.Forms.DialogResult.OK) Then
            TextEditorProcess.StartInfo.FileName = AppParamsInfoCopy.TextEditor
            ' The file name is quoted so a path with spaces reaches the editor as one argument.
            TextEditorProcess.StartInfo.Arguments = ControlChars.Quote + OFD.FileName + ControlChars.Quote
            ' The editor must be a path File.Exists can find; any other value leads to the prompt
            ' for a new location.
            If (File.Exists(TextEditorProcess.StartInfo.FileName)) Then
                TextEditorProcess.Start()
            Else
                Reply = _
                      MsgBox("Can not found " + AppParamsInfoCopy.TextEditor + " Would you like to give another location", _
                            MsgBoxStyle.YesNo)
                If (Reply = vbYes) Then
                    FindOFD.FilterIndex = 1 'needed for cancel to work
                    FindOFD.Filter = "Notepad (*.exe)|*.exe|All (*.*)|*.*"
                    FindOFD.InitialDirectory = GuessBrowsingFolder(CurrentDirectory.Text)
                    If (FindOFD.ShowDialog = Windows.Forms.DialogResult.OK) Then
                        TextEditorProcess.StartInfo.FileName = FindOFD.FileName
                        ' The picked editor is kept in the parameters, so later views in this
                        ' session go straight to it.
                        AppParamsInfoCopy.TextEditor = FindOFD.FileName 'update AppaParamsInfoCopy to recall this notepad
                        TextEditorProcess.Start()
                    End If
                End If
            End If

        End If
    End Sub


    ''' <summary>
    ''' Saves the parameters to the control file and returns False only when the user cancels the
    ''' name dialog. Callers use that result to abort. A name is asked for when ControlFile is
    ''' "Untitled" or SaveAs is set; otherwise the existing name is reused.
    ''' </summary>
    Private Function SaveControlFile(Optional ByVal SaveAs As Boolean = False) As Boolean
        Dim SSD As SaveFileDialog
        SSD = New SaveFileDialog
        'dont save if untitled or SaveAs was specified, need to ask name in that case
        If (AppParamsInfoCopy.ControlFile = "Untitled") Or SaveAs Then
            SSD.FilterIndex = 1 'needed for cancel to work
            SSD.RestoreDirectory = True
            SSD.InitialDirectory = GuessBrowsingFolder(AppParamsInfoCopy.WorkingDirectory)
            If (SaveAs) Then
                SSD.Filter = Utils.AppName() + " Input (*.inp)|*.inp|All (*.*)|*.*"
                SSD.Title = "Save " & Utils.AppName() & " Input file As"
            Else
                ' In that case a name must be choosen for the saved file.
                SSD.FileName = "read62.inp"  'suggested name, user can change
                ' Without SaveAs only the *.inp filter is offered, and "read62.inp" is suggested
                ' as the name.
                SSD.Filter = Utils.AppName() + " Input (*.inp)|*.inp"
                SSD.Title = "Choose a " & Utils.AppName() & " Input File Name"
            End If
            If (SSD.ShowDialog = Windows.Forms.DialogResult.OK) Then
                AppParamsInfoCopy.Save(SSD.FileName)
                ' The title is the base name plus ".inp"; choosing "C:\Work\run.inp" gives
                ' "run.inp - " followed by the app name.
                Me.Text = Path.GetFileNameWithoutExtension(SSD.FileName) + ".inp - " + Utils.AppName
                AppParamsInfoCopy.ControlFile = SSD.FileName
            Else
                'user cancelled save as, no file was specified
                Return False
            End If
        Else
            'directly save the control file if a name is already set 
            AppParamsInfoCopy.Save(AppParamsInfoCopy.ControlFile)
        End If
        'now save succeeded, formelements dont differ from file contents any more
        AppParamsInfoCopy.ParamsEdited = False
        Return True
    End Function

    ''' <summary>
    ''' When FormChanged or an earlier step has set ParamsEdited, the user is asked to save first.
    ''' Yes validates, copies, saves and updates the config before resetting. If validation fails,
    ''' nothing happens and the current parameters stay. No discards the edits and resets, while
    ''' Cancel leaves everything as it was.
    ''' </summary>
    Private Sub MenuNewFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuNewFile.Click
        Dim Reply As MsgBoxResult
        Dim ParametersChanged As Boolean
        ParametersChanged = FormChanged()
        If (AppParamsInfoCopy.ParamsEdited) Then
            Reply = _
                  MsgBox("The parameters in the " & AppParamsInfoCopy.ControlFile _
                        & " control file have been changed, do you want to save it?", MsgBoxStyle.YesNoCancel, _
                        "Save control file")
            If (Reply = MsgBoxResult.Yes) Then
                If (ParametersCorrect()) Then
                    CopyParametersTo(AppParamsInfoCopy)
                    If Not SaveControlFile() Then Exit Sub
                    ' A failed save or config update stops here, before the reset below, so the
                    ' user's values stay in the form.
                    If (Not AppParamsInfoCopy.UpdateCALPROConfig) Then Exit Sub
                    ' The object goes back to the config defaults, and GetParametersFrom shows
                    ' them in the boxes.
                    AppParamsInfoCopy.Initialise(ConfigFileCopy)
                    GetParametersFrom(AppParamsInfoCopy)
                End If
            ElseIf (Reply = vbCancel) Then
                Exit Sub
            ElseIf (Reply = vbNo) Then
                AppParamsInfoCopy.Initialise(ConfigFileCopy)
                GetParametersFrom(AppParamsInfoCopy)
            End If
        Else
            AppParamsInfoCopy.Initialise(ConfigFileCopy)
            GetParametersFrom(AppParamsInfoCopy)
        End If
    End Sub

    ''' <summary>
    ''' Saves only after validation passes; a cancelled name dialog leaves ParamsEdited set.
    ''' </summary>
    Private Sub MenuSaveFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuSaveFile.Click
        If (ParametersCorrect()) Then
            CopyParametersTo(AppParamsInfoCopy)
            SaveControlFile()
        End If
    End Sub


    ''' <summary>
    ''' Same as Save, but SaveControlFile always asks for a file name.
    ''' </summary>
    Private Sub MenuSaveAsFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuSaveAsFile.Click
        If (ParametersCorrect()) Then
            CopyParametersTo(AppParamsInfoCopy)
            SaveControlFile(True)
        End If
    End Sub

    Private Sub MenuExitFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuExitFile.Click
        Me.Close()
    End Sub


    'Check that params were saved before quitting
    Private Sub frmMain_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim Reply As MsgBoxResult
        Dim ParametersChanged As Boolean
        Dim SSD As SaveFileDialog
        SSD = New SaveFileDialog
        ParametersChanged = FormChanged()
        If (AppParamsInfoCopy.ParamsEdited) Then
            Reply = MsgBox("Do you want to save the changes before exiting?", MsgBoxStyle.YesNoCancel)
            If (Reply = vbYes) Then

                If (ParametersChanged) Then
                    If (ParametersCorrect()) Then
                        CopyParametersTo(AppParamsInfoCopy)
                        ConfigFileCopy.WorkDir = AppParamsInfoCopy.WorkingDirectory
                        ConfigFileCopy.Replace("READ62_EXE", AppParamsInfoCopy.ExecutableFile)
                        ConfigFileCopy.Replace("READ62_PARAM", AppParamsInfoCopy.ParameterFile)
                        ConfigFileCopy.Update()
                        ' A failed config write is reported, but closing goes on to save the
                        ' control file anyway.
                        If (Not ConfigFileCopy.IsWriteOk) Then
                            MsgBox(ConfigFileCopy.ErrorMessage, MsgBoxStyle.Exclamation)
                        End If
                        If Not SaveControlFile() Then e.Cancel = True
                    Else
                        e.Cancel = True
                    End If
                End If
            ElseIf Reply = MsgBoxResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Offers to save pending edits in the same way as MenuNewFile, then loads a chosen input file.
    ''' Validation failure, a cancelled save or a failed config update ends the handler before the
    ''' open dialog appears.
    ''' </summary>
    Private Sub MenuOpenFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuOpenFile.Click
        Dim Reply As MsgBoxResult
        Dim OFD As OpenFileDialog
        OFD = New OpenFileDialog

        ' As in MenuNewFile, this call sets ParamsEdited when the boxes were edited.
        FormChanged()
        If (AppParamsInfoCopy.ParamsEdited) Then
            Reply = _
                  MsgBox("The parameters in the " + AppParamsInfoCopy.ControlFile + " control file have been changed, do you want to save it?", _
                        MsgBoxStyle.YesNoCancel, "Save control file")
            If (Reply = MsgBoxResult.Yes) Then
                If (Not ParametersCorrect) Then Exit Sub
                CopyParametersTo(AppParamsInfoCopy)
                If Not SaveControlFile() Then Exit Sub
                If (Not AppParamsInfoCopy.UpdateCALPROConfig) Then Exit Sub
            ElseIf (Reply = vbCancel) Then
                Exit Sub
            End If
        End If
        OFD.FilterIndex = 1 'needed for cancel to work
        OFD.RestoreDirectory = True
        OFD.Filter = Utils.AppName() & " Input (*.inp)|*.inp|All (*.*)|*.*"
        OFD.InitialDirectory = GuessBrowsingFolder(CurrentDirectory.Text)
        OFD.Title = "Choose a " & Utils.AppName() & " Input File Name"
        If (OFD.ShowDialog = Windows.Forms.DialogResult.OK) Then
            ' Initialise runs first, so the object starts from the config defaults before Read
            ' loads the chosen file.
            AppParamsInfoCopy.Initialise(ConfigFileCopy)
            If (AppParamsInfoCopy.Read(OFD.FileName)) Then
                ' The working folder becomes the folder of the opened file. ParamsEdited is set,
                ' so leaving later asks to save even without edits, and ControlFile is set so a
                ' plain Save writes back to the same file.
                AppParamsInfoCopy.WorkingDirectory = Path.GetDirectoryName(OFD.FileName)
                AppParamsInfoCopy.ParamsEdited = True
                AppParamsInfoCopy.ControlFile = OFD.FileName
                GetParametersFrom(AppParamsInfoCopy)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Validates and copies the boxes and confirms overwriting an existing list file. It then saves
    ''' the control file, writes a batch file into the working folder and starts it. Every step that
    ''' fails or is declined ends the handler before the batch file is written.
    ''' </summary>
    Private Sub RunAppToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RunAppToolStripMenuItem.Click
        Dim AppBatName As String
        AppBatName = "run_" + Utils.AppName().ToLower + ".bat"
        Dim AppProcess As Process
        AppProcess = New Process
        'First we check that parameters are correct
        If (ParametersCorrect()) Then
            CopyParametersTo(AppParamsInfoCopy)
            If (File.Exists(AppParamsInfoCopy.ListOutputFile)) Then
                Dim Reply As MsgBoxResult
                Reply = _
                      MsgBox( _
                            "The List output file " + ListOutputFile.Text + " already exists, do you want to overwrite it?", _
                            MsgBoxStyle.YesNo)
                If (Reply = vbNo) Then Exit Sub
            End If

            'We save them in case the user tries to modify a couple of things
            If (Not SaveControlFile()) Then Exit Sub

            'Save the shortened directory name, to work with Tuflow directives
            Dim ShortPath As String
            Dim AppBatString As String
            Dim CurrentDisk As String
            ' A trailing backslash is ensured so that ShortPath plus the batch name forms a path
            ' inside the folder.
            If ((Strings.Right(AppParamsInfoCopy.WorkingDirectory, 1) <> "\")) Then
                ShortPath = Utils.GetShortPathName(AppParamsInfoCopy.WorkingDirectory, Utils.DirectoryPathLength.WindowsXP) + "\"
            Else
                ShortPath = Utils.GetShortPathName(AppParamsInfoCopy.WorkingDirectory, Utils.DirectoryPathLength.WindowsXP)
            End If
            ' The first two characters of the short path, such as "C:", go on their own line so
            ' the console switches drive; cd alone does not change the drive.
            CurrentDisk = Strings.Left(ShortPath, 2) + vbNewLine
            Dim Line1 As String
            Line1 = "cd " + ControlChars.Quote + ShortPath + ControlChars.Quote + vbNewLine
            AppBatString = CurrentDisk + Line1
            ' Example of the finished batch text: "C:" / cd "C:\WORK~1\" / "C:\PROGRA~1\APP.EXE"
            ' C:\WORK~1\RUN.INP / pause, one per line. The last line keeps the console window open
            ' after the run ends.
            AppBatString = _
                  AppBatString + ControlChars.Quote + Utils.GetShortPathName(AppParamsInfoCopy.ExecutableFile, Utils.DirectoryPathLength.WindowsXP) _
                  + ControlChars.Quote + " "
            ' The control file goes with its short path, so it is found wherever it was saved; the
            ' cd line above sets the folder the run works in.
            AppBatString = _
                  AppBatString + Utils.GetShortPathName(AppParamsInfoCopy.ControlFile, Utils.DirectoryPathLength.WindowsXP) + vbNewLine
            AppBatString = AppBatString + "pause"
            Try
                ' The batch file is named "run_" plus the lowercased app name plus ".bat". Any
                ' exception from writing or starting it is shown in a message box instead of
                ' escaping.
                File.WriteAllText(ShortPath + AppBatName, AppBatString)

                AppProcess.StartInfo.FileName = ShortPath + AppBatName
                If (File.Exists(AppProcess.StartInfo.FileName)) Then
                    AppProcess.Start()
                Else
                    MsgBox("Unable to find" + AppProcess.StartInfo.FileName + "file", MsgBoxStyle.Exclamation)
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Whenever the box names an existing folder, both output boxes are moved into it with their
    ''' file names kept. Example: "D:\Run" with list "C:\Old\out.lst" gives "D:\Run\out.lst".
    ''' </summary>
    Private Sub CurrentDirectory_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CurrentDirectory.TextChanged
        If (Directory.Exists(CurrentDirectory.Text)) Then
            ' A trailing backslash in the box is not doubled when the file name is added.
            If (Strings.Right(Trim(CurrentDirectory.Text), 1) = "\") Then
                DataOutputFileBox.Text = CurrentDirectory.Text & Path.GetFileName(DataOutputFileBox.Text)
                ListOutputFile.Text = CurrentDirectory.Text & Path.GetFileName(ListOutputFile.Text)
            Else
                DataOutputFileBox.Text = CurrentDirectory.Text & "\" & Path.GetFileName(DataOutputFileBox.Text)
                ListOutputFile.Text = CurrentDirectory.Text & "\" & Path.GetFileName(ListOutputFile.Text)
            End If
        End If
        ' The config is updated on every text change, whether or not the folder exists, so typing
        ' in the box writes to CALPRO.CFG on each keystroke.
        ConfigFileCopy.WorkDir = CurrentDirectory.Text
        ConfigFileCopy.Update()
    End Sub

End Class
