''' <summary>
''' Main setup form of the land use processor. It holds one AppParamsInfo shared with every child
''' form and with the save, open and run paths, so edits made in child forms show up here without
''' copying back.
''' </summary>
Public Class frmMain
    Private AppParamsInfoCopy As AppParamsInfo
    Private ConfigFileCopy As ConfigFileInfo
    Private NextFormCopy As frmGridSettings

    ''' <summary>
    ''' ConfigFileCopy must exist before InitializeComponent, because the CurrentDirectory
    ''' TextChanged handler writes to it as soon as GetParametersFrom fills the text box.
    ''' </summary>
    Public Sub New()
        ' Initialise configuration file
        ConfigFileCopy = New ConfigFileInfo(My.Application.Info.DirectoryPath & "\CALPRO.CFG")

        ' Initialise the application parameters from the configuration file
        AppParamsInfoCopy = New AppParamsInfo
        ' Initialise loads defaults from the configuration file, so a new form starts with the
        ' last saved executable, parameter file and working directory.
        AppParamsInfoCopy.Initialise(ConfigFileCopy)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        GetParametersFrom(AppParamsInfoCopy)
    End Sub

    'Select a made sense current directory for the browsing
    Public Function GuessBrowsingFolder(ByVal FileName As String) As String
        ' An empty or missing path falls back to the working directory. A folder path is returned
        ' as a full path with a trailing backslash. A file path such as "C:\data\run.inp" returns
        ' "C:\data" when that folder exists.
        FileName = Trim(FileName)
        If Len(FileName) = 0 Then
            Return AppParamsInfoCopy.WorkingDirectory
        ElseIf System.IO.Directory.Exists(FileName & "\") Then
            Return System.IO.Path.GetFullPath(FileName & "\")
        ElseIf System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(FileName)) Then
            Return System.IO.Path.GetDirectoryName(FileName)
        Else
            Return AppParamsInfoCopy.WorkingDirectory
        End If
    End Function

    'Select a made sense working directory for the browsing
    Public Function GuessBrowsingFolder(ByVal Info As String, ByVal FileNameFromConfigFile As String) As String
        ' This works like the single-argument overload, but before falling back to the working
        ' directory it tries the folder of the value held in the parameters.
        Info = Trim(Info)
        If Len(Info) = 0 Then
            Return AppParamsInfoCopy.WorkingDirectory
        ElseIf System.IO.Directory.Exists(Info & "\") Then
            Return System.IO.Path.GetFullPath(Info & "\")
        ElseIf System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(Info)) Then
            Return System.IO.Path.GetDirectoryName(Info)
        ElseIf System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(FileNameFromConfigFile)) Then
            Return System.IO.Path.GetDirectoryName(FileNameFromConfigFile)
        Else
            Return AppParamsInfoCopy.WorkingDirectory
        End If
    End Function

    'Pass the appcontrolinfo items to Form's input fields
    Public Sub GetParametersFrom(ByVal p As AppParamsInfo)
        AppParamsInfoCopy = p
        Me.Text = System.IO.Path.GetFileNameWithoutExtension(AppParamsInfoCopy.ControlFile) & ".inp - " & AppName()
        Me.Text = p.ControlFile & " - " & AppName()
        Label1.Text = AppName() & " General Information"
        AboutMenuItem.Text = "About " & AppName()
        HelpManualToolStripMenuItem.Text = AppName() & " Help"
        RunAppToolStripMenuItem.Text = "Run " & AppName()

        ' The flag is named for lower case while the radio buttons ask about upper case, so True
        ' checks "No" and shows every path in lower case.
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


        ' This assignment raises the Yes button's CheckedChanged handler, which writes the same
        ' value straight back into AppParamsInfoCopy.
        ProcessCoastLineYesButton.Checked = AppParamsInfoCopy.CoastLineProcessed
        ProcessCoastLineNoButton.Checked = Not (AppParamsInfoCopy.CoastLineProcessed)
        ' OutputFileType 0 is the final (fractional) land use file, LFINAL = T.
        FinalFormatYesButton.Checked = (AppParamsInfoCopy.OutputFileType = 0)
        FinalFormatNoButton.Checked = Not FinalFormatYesButton.Checked
    End Sub

    ' Detect whether form parameters have changed
    Private Function FormChanged() As Boolean
        ' The file fields are compared case-insensitively, so switching display case alone does
        ' not count as a change.
        If Not (Trim(CurrentDirectory.Text).ToLower = AppParamsInfoCopy.WorkingDirectory.ToLower) Or _
           Not (Trim(ExecutableFile.Text).ToLower = AppParamsInfoCopy.ExecutableFile.ToLower) Or _
           Not (Trim(ParameterFile.Text).ToLower = AppParamsInfoCopy.ParameterFile.ToLower) Or _
           Not (Trim(ListOutputFile.Text).ToLower = AppParamsInfoCopy.ListOutputFile.ToLower) Or _
           Not (Trim(DataOutputFile.Text).ToLower = AppParamsInfoCopy.DataOutputFile.ToLower) Or _
           Not (ConvertToUpperCaseButtonNo.Checked = AppParamsInfoCopy.ConvertFileNameToLowerCase) Or _
           Not (ProcessCoastLineYesButton.Checked = AppParamsInfoCopy.CoastLineProcessed) Or _
           Not (FinalFormatYesButton.Checked = (AppParamsInfoCopy.OutputFileType = 0)) _
           Then
            ' Callers read ParamsEdited after calling this, so the flag set here is what decides
            ' whether they prompt to save.
            AppParamsInfoCopy.ParamsEdited = True
            Return True
        Else
            Return False
        End If
    End Function

    ' Check Whether form parameters are OK
    ' - If error checker enabled
    Private Function ParametersCorrect() As Boolean
        Dim select1 As MsgBoxResult
        Dim newDir As System.IO.DirectoryInfo

        ' With the checker off, every field goes through as typed, including empty names and
        ' missing files.
        If Not (ErrorCheckerEnabled.Checked) Then
            Return True
        End If

        If Len(Trim(CurrentDirectory.Text)) = 0 Then
            MsgBox("Please specify a current working directory ", MsgBoxStyle.Exclamation)
            Return False
        Else
            ' Check if specified directory exists
            If Not (System.IO.Directory.Exists(CurrentDirectory.Text)) Then
                select1 = MsgBox("The current working directory " & CurrentDirectory.Text & " does not exist, would you like to create it?", MsgBoxStyle.YesNo)
                If select1 = MsgBoxResult.Yes Then
                    ' Create directory
                    newDir = Utils.CreateFolder(CurrentDirectory.Text)
                    ' Handle exception
                    If newDir Is Nothing OrElse Not (newDir.Exists) Then
                        MsgBox("Unable to create specified directory, the name must be invalid" & CurrentDirectory.Text & "please specify a valid directory name", MsgBoxStyle.Exclamation)
                        Return False
                    End If
                    ' Update CurrentDirectory text box
                    ' The handler writes the new folder to the config file; it is called here too, since
                    ' the same text raises no TextChanged.
                    CurrentDirectory.Text = newDir.FullName
                    CurrentDirectory_TextChanged(CurrentDirectory, EventArgs.Empty)
                Else
                    ' If the user does not want to create the directory don't change the directory name
                    Return False
                End If
            End If
        End If

        If Len(Trim(ExecutableFile.Text)) = 0 Then
            MsgBox("Please specify a " & AppName() & " executable file ", MsgBoxStyle.Exclamation)
            Return False
        Else
            If Not (System.IO.File.Exists(ExecutableFile.Text)) Then
                MsgBox("The " & AppName() & " executable file " & ExecutableFile.Text & " can not be found", MsgBoxStyle.Exclamation)
                Return False
            End If
        End If

        If Len(Trim(ParameterFile.Text)) = 0 Then
            MsgBox("Please specify a " & AppName() & " parameter file ", MsgBoxStyle.Exclamation)
            Return False
        Else
            If Not (System.IO.File.Exists(ParameterFile.Text)) Then
                MsgBox("The " & AppName() & " parameter file " & ParameterFile.Text & " can not be found", MsgBoxStyle.Exclamation)
                Return False
            End If
        End If

        ' The output files only need a name because the run creates them.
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

    'Pass the Form's fields to appcontrolinfo items
    Private Sub CopyParametersTo(ByVal p As AppParamsInfo)

        ' "No" for upper case means the file names are kept in lower case.
        p.ConvertFileNameToLowerCase = ConvertToUpperCaseButtonNo.Checked
        ' Use the long form of the path names
        p.WorkingDirectory = Utils.GetLongPathName(Trim(CurrentDirectory.Text()), Utils.DirectoryPathLength.WindowsXP)
        p.ExecutableFile = Utils.GetLongPathName(Trim(ExecutableFile.Text), Utils.DirectoryPathLength.WindowsXP)
        p.ParameterFile = Utils.GetLongPathName(Trim(ParameterFile.Text), Utils.DirectoryPathLength.WindowsXP)

        p.ListOutputFile = Trim(ListOutputFile.Text)
        p.DataOutputFile = Trim(DataOutputFile.Text)

        p.CoastLineProcessed = ProcessCoastLineYesButton.Checked
        If FinalFormatYesButton.Checked Then
            p.OutputFileType = 0
        Else
            p.OutputFileType = 1
        End If

        ' Only these four fields are replaced by the raw text box contents, upper-cased when lower
        ' case is off. The data output name keeps the trimmed value set above.
        If p.ConvertFileNameToLowerCase Then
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
    End Sub

    ' Browse file paths buttons clik
    Private Sub Browse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseFolder.Click, BrowseExe.Click, BrowsePmt.Click
        Dim OpenFD As OpenFileDialog = New OpenFileDialog
        Dim FolderBD As FolderBrowserDialog = New FolderBrowserDialog
        ' If the sender is browse folder
        If sender.Equals(BrowseFolder) Then
            FolderBD.RootFolder = Environment.SpecialFolder.MyComputer
            If System.IO.Directory.Exists(CurrentDirectory.Text) Then
                FolderBD.SelectedPath = CurrentDirectory.Text
            Else
                FolderBD.SelectedPath = AppParamsInfoCopy.WorkingDirectory
            End If

            FolderBD.Description = "Select a Current Working Directory:"

            If FolderBD.ShowDialog() = Windows.Forms.DialogResult.OK Then
                CurrentDirectory.Text = FolderBD.SelectedPath
                ' A chosen folder goes straight into the parameters and marks them edited. The
                ' executable and parameter browses only change the text boxes and are picked up
                ' later by FormChanged.
                AppParamsInfoCopy.WorkingDirectory = FolderBD.SelectedPath
                AppParamsInfoCopy.ParamsEdited = True
            End If
            ' If the sender is browse Exe or any other item
        Else
            OpenFD.FilterIndex = 1
            OpenFD.RestoreDirectory = True
            ' If the sender is browse Exe
            If sender.Equals(BrowseExe) Then
                OpenFD.Filter = AppName() & " Executable (*.exe)|*.exe|All (*.*)|*.*"
                OpenFD.InitialDirectory = GuessBrowsingFolder(ExecutableFile.Text, AppParamsInfoCopy.ExecutableFile)
                OpenFD.Title = "Choose a " & AppName() & " Executable File"
                If OpenFD.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ExecutableFile.Text = OpenFD.FileName
                End If

                ' Else sender is browse Pmt
            ElseIf sender.Equals(BrowsePmt) Then
                OpenFD.Filter = AppName() & " Param (*.ctg)|*.ctg|All (*.*)|*.*"
                OpenFD.InitialDirectory = GuessBrowsingFolder(ParameterFile.Text, AppParamsInfoCopy.ParameterFile)
                OpenFD.Title = "Choose a " & AppName() & " Parameter File"
                If OpenFD.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ParameterFile.Text = OpenFD.FileName
                End If
            End If
        End If
    End Sub

    'Show and dispose an external form
    Private Sub ShowForm(ByVal AppForm As Form)
        ' Dispose is called here because a form shown with ShowDialog is not disposed when it
        ' closes.
        AppForm.ShowDialog()
        AppForm.Dispose()
    End Sub

    ' Show the grid settings form in sequential mode
    Private Sub SequentialToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SequentialToolStripMenuItem.Click
        Dim F As frmGridSettings
        ' This passes True, like SeqButton, but the main form stays visible.
        F = New frmGridSettings(Me, AppParamsInfoCopy, True)
        F.GetParametersFrom(AppParamsInfoCopy)
        ShowForm(F)
        ' Under Mono the last step's closing leaves this form disabled.
        Me.Enabled = True
    End Sub

    ' Show processing options child form
    Private Sub ProcessingOptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProcessingOptionsToolStripMenuItem.Click
        Dim F As frmProcOptions
        F = New frmProcOptions(Nothing, AppParamsInfoCopy, False)
        F.GetParametersFrom(AppParamsInfoCopy)
        ShowForm(F)
    End Sub

    ' Show grid settings child forms
    Private Sub GridSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridSettingsToolStripMenuItem.Click
        Dim F As frmGridSettings
        F = New frmGridSettings(Me, AppParamsInfoCopy, False)
        F.GetParametersFrom(AppParamsInfoCopy)
        ShowForm(F)
    End Sub

    ' Show the land use InputDataFiles child form
    Private Sub InputDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InputDataFilesToolStripMenuItem.Click
        Dim F As frmInputDataFiles
        F = New frmInputDataFiles(Nothing, AppParamsInfoCopy, False)
        F.GetParametersFrom(AppParamsInfoCopy)
        ShowForm(F)
    End Sub

    ' Show input ProcCoast child form
    Private Sub OutputFileOptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CoastProcessingOptionsToolStripMenuItem.Click
        Dim F As frmProcCoast
        F = New frmProcCoast(Nothing, AppParamsInfoCopy, False)
        F.GetParametersFrom(AppParamsInfoCopy)
        ShowForm(F)
    End Sub

    ' Show about form
    Private Sub AboutMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutMenuItem.Click
        My.Forms.AboutForm.ShowDialog()
    End Sub

    ' Show help file if it exists
    Private Sub HelpManualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpManualToolStripMenuItem.Click
        Dim HelpFileName As String = My.Application.Info.DirectoryPath & "\HELP FILES\" & AppName() & " Help File.pdf"
        If System.IO.File.Exists(HelpFileName) Then
            System.Diagnostics.Process.Start(HelpFileName)
        Else
            MsgBox("Help file " & HelpFileName & " can not be found", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ' Menu Utilities -> view or edit file
    Private Sub ViewEditFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditFileToolStripMenuItem.Click, ViewFileToolStripMenuItem.Click
        Dim select1 As MsgBoxResult
        Dim OpenFD As OpenFileDialog = New OpenFileDialog
        Dim OpenFD_Editor As OpenFileDialog = New OpenFileDialog
        Dim ViewEdit As System.Diagnostics.Process
        ViewEdit = New System.Diagnostics.Process

        OpenFD.FilterIndex = 1
        OpenFD.Filter = "List (*.lst)|*.lst|Input (*.inp)|*.inp|Data (*.dat)|*.dat|All (*.*)|*.*"
        OpenFD.InitialDirectory = GuessBrowsingFolder(CurrentDirectory.Text)
        OpenFD.Title = "Choose a file to view or edit"

        If OpenFD.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' View file: Set the executable file to 'LIST.COM'
            If sender.Name = "ViewFileToolStripMenuItem" Then
                ViewEdit.StartInfo.FileName = My.Application.Info.DirectoryPath & "\LIST.COM"
                ' Edit file: Set the executable file to the text editor specified in the configuration file
            Else
                ViewEdit.StartInfo.FileName = AppParamsInfoCopy.TextEditor
            End If

            ' The short (8.3) form is passed unquoted, so a path containing spaces still arrives
            ' as a single argument.
            ViewEdit.StartInfo.Arguments = Utils.GetShortPathName(OpenFD.FileName, Utils.DirectoryPathLength.WindowsXP)
            If System.IO.File.Exists(ViewEdit.StartInfo.FileName) Then
                ViewEdit.Start()
                ' The required file editor (i.e. notepad or list) can not be found
            Else
                select1 = MsgBox("Can not found the text viewer/editor, would you like to give another location", MsgBoxStyle.YesNo)
                If select1 = MsgBoxResult.Yes Then
                    OpenFD_Editor.FilterIndex = 1
                    OpenFD_Editor.Filter = "All (*.*)|*.*"
                    OpenFD_Editor.InitialDirectory = GuessBrowsingFolder(CurrentDirectory.Text)
                    If OpenFD_Editor.ShowDialog = Windows.Forms.DialogResult.OK Then
                        ViewEdit.StartInfo.FileName = OpenFD_Editor.FileName
                        ' The chosen program is stored as the text editor even when it was picked
                        ' for View, so later Edit calls use it.
                        AppParamsInfoCopy.TextEditor = OpenFD_Editor.FileName
                        ViewEdit.Start()
                    End If
                End If
            End If
        End If
    End Sub

    ' Save Control File
    Private Function SaveControlFile(Optional ByVal SaveAs As Boolean = False) As Boolean
        ' "Untitled" marks a control file that has never been saved. It always prompts for a name,
        ' as Save As does.
        If (AppParamsInfoCopy.ControlFile = "Untitled") Or SaveAs Then
            Dim SaveFD As SaveFileDialog = New SaveFileDialog
            SaveFD.FilterIndex = 1
            SaveFD.RestoreDirectory = True
            SaveFD.InitialDirectory = GuessBrowsingFolder(AppParamsInfoCopy.WorkingDirectory)
            If SaveAs Then
                SaveFD.Filter = AppName() & " Input (*.inp)|*.inp|All (*.*)|*.*"
                SaveFD.Title = "Save " & AppName() & " Input file As"
            Else
                ' The suggested name is the lower-case application name plus ".inp".
                SaveFD.FileName = AppName().ToLower & ".inp"
                SaveFD.Filter = AppName() & " Input (*.inp)|*.inp"
                SaveFD.Title = "Choose a " & AppName() & " Input File Name"
            End If

            If SaveFD.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Save Control file
                AppParamsInfoCopy.Save(SaveFD.FileName)
                Me.Text = System.IO.Path.GetFileNameWithoutExtension(SaveFD.FileName) & ".inp - " & AppName()
                ' ControlFile changes only after the save, so a cancelled dialog keeps the old
                ' name and returns False.
                AppParamsInfoCopy.ControlFile = SaveFD.FileName
            Else
                Return False
            End If
        Else
            ' Save control file
            AppParamsInfoCopy.Save(AppParamsInfoCopy.ControlFile)
        End If
        ' Both save paths refresh the configuration file and clear the edited flag.
        AppParamsInfoCopy.UpdateCALPROConfig()
        AppParamsInfoCopy.ParamsEdited = False
        Return True
    End Function

    ' New file selected
    Private Sub MenuNewFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuNewFile.Click
        Dim select1 As MsgBoxResult
        ' FormChanged is called first for its side effect: it sets ParamsEdited when the fields
        ' differ, and the check below reads that flag.
        Dim IsFormChanged As Boolean = FormChanged()

        If AppParamsInfoCopy.ParamsEdited Then
            select1 = MsgBox("The parameters in the " & AppParamsInfoCopy.ControlFile & " control file have been changed, do you want to save it?", MsgBoxStyle.YesNoCancel, "Save control file")

            ' If the user wants to save the control file, check if the form contains error before saving the control file
            If select1 = MsgBoxResult.Yes Then
                If ParametersCorrect() Then
                    CopyParametersTo(AppParamsInfoCopy)
                    If Not SaveControlFile(False) Then Return

                    ' Try to update the config file 
                    If Not (AppParamsInfoCopy.UpdateCALPROConfig) Then
                        Return
                    End If
                    ' After a successful save, the form is reset to the configuration defaults for
                    ' the new project.
                    AppParamsInfoCopy.Initialise(ConfigFileCopy)
                    GetParametersFrom(AppParamsInfoCopy)
                End If
            ElseIf select1 = MsgBoxResult.Cancel Then
                Return
            ElseIf select1 = MsgBoxResult.No Then
                ' Initialise a Control File for a new project
                AppParamsInfoCopy.Initialise(ConfigFileCopy)
                GetParametersFrom(AppParamsInfoCopy)

            End If
            ' If the control file has not been changed since the last time it was updated
        Else
            ' Initialise a Control File for a new project
            AppParamsInfoCopy.Initialise(ConfigFileCopy)
            GetParametersFrom(AppParamsInfoCopy)
        End If

        'Enable the run button if it is disabled
        SeqButton.Enabled = True
        SeqButton.Text = "Start Sequential Mode"
    End Sub

    'Check if form is OK and save control file
    Private Sub MenuSaveFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSaveFile.Click
        If ParametersCorrect() Then
            CopyParametersTo(AppParamsInfoCopy)
            SaveControlFile(False)
        End If
    End Sub

    ' Check is form is OK and save as control file
    Private Sub MenuSaveAsFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSaveAsFile.Click
        If ParametersCorrect() Then
            CopyParametersTo(AppParamsInfoCopy)
            SaveControlFile(True)
        End If
    End Sub

    ' Close Main app
    Private Sub MenuExitFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuExitFile.Click
        Me.Close()
    End Sub

    ' Form closing event
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim select1 As MsgBoxResult
        Dim SaveFD As New SaveFileDialog
        ' FormChanged runs before the ParamsEdited check for the same reason as in
        ' MenuNewFile_Click.
        Dim IsFormChanged As Boolean = FormChanged()

        If AppParamsInfoCopy.ParamsEdited Then
            select1 = MsgBox("Do you want to save the changes before exiting?", MsgBoxStyle.YesNoCancel)

            ' If the user wants to save the changes, save them if the form has been changed
            If select1 = MsgBoxResult.Yes Then
                    If ParametersCorrect() Then
                        CopyParametersTo(AppParamsInfoCopy)

                        ' Save the config file if needed
                        ConfigFileCopy.WorkDir = AppParamsInfoCopy.WorkingDirectory
                        ' The keys are built from the application name with "_EXE" and "_PARAM"
                        ' suffixes.
                        ConfigFileCopy.Replace(AppName() & "_EXE", AppParamsInfoCopy.ExecutableFile)
                        ConfigFileCopy.Replace(AppName() & "_PARAM", AppParamsInfoCopy.ParameterFile)
                        ConfigFileCopy.Update()
                        If Not (ConfigFileCopy.IsWriteOk) Then
                            MsgBox(ConfigFileCopy.ErrorMessage, MsgBoxStyle.Exclamation)
                        End If

                        ' The configuration file is written before the control file, so its paths
                        ' match the form even if the save dialog is then cancelled.
                        If Not SaveControlFile(False) Then e.Cancel = True
                    Else
                        ' Don't allow the form to be closed since the syntax in the control file should be corrected
                        e.Cancel = True
                    End If
            ElseIf select1 = MsgBoxResult.Cancel Then
                ' Don't allow the form to be closed
                e.Cancel = True

            ElseIf select1 = MsgBoxResult.No Then
                ' Proceed to close the app without saving the changes
            End If
        End If
    End Sub

    ' Open existing control file
    Private Sub MenuOpenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuOpenFile.Click
        Dim select1 As MsgBoxResult
        Dim OpenFD As OpenFileDialog = New OpenFileDialog
        ' As in MenuNewFile, FormChanged sets ParamsEdited when the fields differ.
        FormChanged()
        If AppParamsInfoCopy.ParamsEdited Then
            select1 = MsgBox("The parameters in the " & AppParamsInfoCopy.ControlFile & " control file have been changed, do you want to save it?", MsgBoxStyle.YesNoCancel, "Save control file")

            ' If the user wants to save the control file, check if the form contains error before saving the control file
            If select1 = MsgBoxResult.Yes Then
                If ParametersCorrect() Then
                    CopyParametersTo(AppParamsInfoCopy)
                    If Not SaveControlFile(False) Then Return

                    ' If the update of the config file is canceled by the user then don't open another file
                    If Not (AppParamsInfoCopy.UpdateCALPROConfig) Then
                        Return
                    End If
                Else
                    Return
                End If
            ElseIf select1 = MsgBoxResult.Cancel Then
                Return
            End If
        End If

        ' Ask to open a file
        OpenFD.FilterIndex = 1
        OpenFD.RestoreDirectory = True
        OpenFD.Filter = AppName() & " Input (*.inp)|*.inp|All (*.*)|*.*"
        OpenFD.InitialDirectory = GuessBrowsingFolder(CurrentDirectory.Text)
        OpenFD.Title = "Choose a " & AppName() & " Input File Name"

        If OpenFD.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Initialise an empty Control File 
            AppParamsInfoCopy.Initialise(ConfigFileCopy)
            ' Open the Control file selected by the user
            If AppParamsInfoCopy.Read(OpenFD.FileName) Then
                ' The working directory is forced to the folder of the opened file, replacing
                ' whatever the file held.
                AppParamsInfoCopy.WorkingDirectory = System.IO.Path.GetDirectoryName(OpenFD.FileName)
                AppParamsInfoCopy.ControlFile = OpenFD.FileName
                GetParametersFrom(AppParamsInfoCopy)
            End If
        End If
    End Sub

    ' Run sApp
    Private Sub RunAppToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunAppToolStripMenuItem.Click
        Dim select1 As MsgBoxResult
        Dim BatchContent As String
        ' The batch file has a fixed name inside the working directory and is overwritten on every
        ' run.
        Dim BatchName As String = "run_" & AppName().ToLower & ".bat"
        Dim WorkDir As String
        Dim RunApp As System.Diagnostics.Process = New System.Diagnostics.Process
        If ParametersCorrect() Then
            CopyParametersTo(AppParamsInfoCopy)

            ' Ask to overwrite the list file if it exists
            If System.IO.File.Exists(AppParamsInfoCopy.ListOutputFile) Then
                select1 = MsgBox("The List output file " & ListOutputFile.Text & " already exists, do you want to overwrite it?", MsgBoxStyle.YesNo)
                If select1 = MsgBoxResult.No Then
                    Return
                End If
            End If

            ' Update the Control File
            If Not (SaveControlFile()) Then
                Return
            End If

            ' Create a batch file with the specified information
            If Not (Strings.Right(AppParamsInfoCopy.WorkingDirectory, 1) = "\") Then
                WorkDir = Utils.GetShortPathName(AppParamsInfoCopy.WorkingDirectory, Utils.DirectoryPathLength.WindowsXP) & "\"
            Else
                WorkDir = Utils.GetShortPathName(AppParamsInfoCopy.WorkingDirectory, Utils.DirectoryPathLength.WindowsXP)
            End If


            ' The first batch line is the drive, e.g. "C:" from "C:\PROJ~1\", because cd alone
            ' does not switch drives in cmd.
            BatchContent = Microsoft.VisualBasic.Left(WorkDir, 2) & vbCrLf
            BatchContent = BatchContent & "cd " & Chr(34) & WorkDir & Chr(34) & vbCrLf

            BatchContent = BatchContent & Chr(34) & Utils.GetShortPathName(AppParamsInfoCopy.ExecutableFile, Utils.DirectoryPathLength.WindowsXP) & Chr(34) & " "
            ' The control file goes with its short path, so it is found wherever it was saved; the
            ' cd line above sets the folder the run works in.
            BatchContent = BatchContent & Utils.GetShortPathName(AppParamsInfoCopy.ControlFile, Utils.DirectoryPathLength.WindowsXP) & vbCrLf
            ' The pause keeps the console window open so the model's output can be read.
            BatchContent = BatchContent & "pause"

            Try
                System.IO.File.WriteAllText(WorkDir & BatchName, BatchContent)
                RunApp.StartInfo.FileName = WorkDir & BatchName

                ' Run the batch file
                If System.IO.File.Exists(RunApp.StartInfo.FileName) Then
                    RunApp.Start()
                Else
                    MsgBox("Unable to find" & RunApp.StartInfo.FileName & "file", MsgBoxStyle.Exclamation)
                End If

            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    ' Coast processing checked changed
    Private Sub ProcessCoastLineNoButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProcessCoastLineYesButton.CheckedChanged
        ' Only the Yes button is handled. Both buttons share a panel, so choosing either one
        ' changes Yes and raises this handler.
        If ProcessCoastLineYesButton.Checked Then
            AppParamsInfoCopy.CoastLineProcessed = True
        Else
            AppParamsInfoCopy.CoastLineProcessed = False
        End If
    End Sub

    'Show grid settings if SeqButton is clicked
    Private Sub SeqButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeqButton.Click
        Dim NeedToSave As Boolean = True

        ' Check Correctness of fields
        If ParametersCorrect() Then

            ' Copy the form's fields if they have been modified
            If FormChanged() Then
                CopyParametersTo(AppParamsInfoCopy)
                NeedToSave = True
            End If

            If NeedToSave Then
                ' The main form is hidden before the sequential chain starts. frmGridSettings
                ' receives this form as its first argument.
                Me.Hide()
                NextFormCopy = New frmGridSettings(Me, AppParamsInfoCopy, True)
                NextFormCopy.GetParametersFrom(AppParamsInfoCopy)
                NextFormCopy.ShowDialog(Me)
                NextFormCopy.Dispose()
                ' Under Mono the last step's closing leaves this form disabled.
                Me.Enabled = True
                ' The last step's Done ends the sequence and brings this form back.
                Me.Show()
            End If
        End If
    End Sub

    ' If current directory changes then update the configuration file with the name of the directory
    Private Sub CurrentDirectory_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CurrentDirectory.TextChanged
        ' This handler runs on every keystroke, but only a path naming an existing folder is
        ' written to the configuration file.
        If System.IO.Directory.Exists(CurrentDirectory.Text) Then
            ConfigFileCopy.WorkDir = CurrentDirectory.Text
            ConfigFileCopy.Update()
        End If
    End Sub

    'If input input element selected, check wether to enable or disable coast processing option
    Private Sub InputToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InputToolStripMenuItem.Click
        ' The enabled state is refreshed each time the Input menu is clicked, so the coast options
        ' item follows the current radio choice.
        If Not (ProcessCoastLineYesButton.Checked) Then
            CoastProcessingOptionsToolStripMenuItem.Enabled = False
        Else
            CoastProcessingOptionsToolStripMenuItem.Enabled = True
        End If
    End Sub
End Class
