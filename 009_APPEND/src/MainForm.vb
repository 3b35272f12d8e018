' A Windows Forms front end collects the executable path, the parameter file, the working folder,
' a table of data files, the output file and a title, and uses them to run the APPEND executable.
' The constructor loads the starting values from CALPRO.CFG in the application folder through one
' ConfigFileInfo object. That object is written back before each run and whenever the
' working-folder box holds an existing directory. The WorkingDirectory field is shared by the file
' dialogs, validation, the control file and the batch file. A run follows this order:
' ParametersCorrect, the overwrite prompt, UpdateCALPROConfig, CreateControlFile (append.inp),
' then a generated run_APPEND.bat that is started.
Imports System.IO

Public Class MainForm

    Private WorkingDirectory As String
    Private ParamsEdited As Boolean
    ''' <summary>
    ''' The single config object for CALPRO.CFG. It supplies the start-up paths and receives the
    ''' working folder and both paths before they are written back.
    ''' </summary>
    Dim ConfigFileInfoCopy As ConfigFileInfo

    Public Sub New()

        Dim AppDir As String = My.Application.Info.DirectoryPath ' The excutable folder
        ConfigFileInfoCopy = New ConfigFileInfo(My.Application.Info.DirectoryPath & "\" & "CALPRO.CFG")
        ' The working folder comes from the config before InitializeComponent. Setting
        ' WorkingDirBox.Text afterwards raises WorkingDirBox_TextChanged, which writes the config
        ' again when that folder exists.
        WorkingDirectory = ConfigFileInfoCopy.WorkDir
        InitializeComponent()

        'Display the current working folder
        WorkingDirBox.Text = WorkingDirectory
        'try to find the smp run file
        If File.Exists(ConfigFileInfoCopy.Find("APPEND_EXE")) Then
            ' The executable is looked up in priority order: the APPEND_EXE config entry, then
            ' append.exe beside the application, otherwise an empty box that ParametersCorrect
            ' will reject.
            ExeFileBox.Text = ConfigFileInfoCopy.Find("APPEND_EXE")
            'Try to find the executable Appen.exe in the application path
        ElseIf File.Exists(AppDir & "\" & "append.exe") Then
            ExeFileBox.Text = AppDir & "\" & "append.exe"
        Else
            ExeFileBox.Text = ""
        End If
        'try to find the parameter file
        If File.Exists(ConfigFileInfoCopy.Find("APPEND_PARAM")) Then
            ' The parameter file uses the same priority: the APPEND_PARAM entry, then params.app
            ' in the application folder, otherwise empty.
            ParamFileBox.Text = ConfigFileInfoCopy.Find("APPEND_PARAM")
        ElseIf File.Exists(AppDir & "\" & "params.app") Then
            ParamFileBox.Text = AppDir & "\" & "params.app"
        Else
            ParamFileBox.Text = ""
        End If

        Me.Text = "append.inp - APPEND"

        ParamsEdited = False

    End Sub

    ''' <summary>
    ''' One handler serves three buttons. The sender decides the filter, the title and which text
    ''' box receives the chosen path, and every dialog opens in WorkingDirectory.
    ''' </summary>
    Private Sub BrowseExeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseExeButton.Click, BrowseParamButton.Click, _
        BrowseOutButton.Click

        Dim OpenFileDialog1 As OpenFileDialog
        OpenFileDialog1 = New OpenFileDialog()
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = True
        If sender.Equals(BrowseExeButton) = True Then
            OpenFileDialog1.Filter = "APPEND exe  (*.exe)|*.exe|All (*.*)|*.*"
            OpenFileDialog1.InitialDirectory = WorkingDirectory
            OpenFileDialog1.Title = "Choose a APPEND Executable File"
            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
                ExeFileBox.Text = OpenFileDialog1.FileName
            End If
        ElseIf sender.Equals(BrowseParamButton) = True Then
            OpenFileDialog1.Filter = "APPEND param  (*.app)|*.app|All (*.*)|*.*"
            OpenFileDialog1.InitialDirectory = WorkingDirectory
            OpenFileDialog1.Title = "Choose a APPEND parameter File"
            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
                ParamFileBox.Text = OpenFileDialog1.FileName
            End If
        ElseIf sender.Equals(BrowseOutButton) = True Then
            OpenFileDialog1.Filter = "APPEND output file (*.con)|*.con|All (*.*)|*.*"
            OpenFileDialog1.InitialDirectory = WorkingDirectory
            OpenFileDialog1.Title = "Choose a APPEND output File"
            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
                OutputFileBox.Text = OpenFileDialog1.FileName
            End If
        End If

    End Sub

    Private Sub InsertFileButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertFileButton.Click
        ' File picking is delegated to the table's ImportFileList with a *.con filter and the
        ' working folder as the starting folder.
        CalpuffFilesTable.ImportFileList("CAlPUFF data (*.con)|*.con|All (*.*)|*.*", True, "Choose one or more CALPUFF data File", WorkingDirectory)
    End Sub

    ''' <summary>
    ''' Each check stops at the first failure, shows a message and returns False. Data file paths
    ''' are accepted either as typed or relative to the working folder after trimming.
    ''' </summary>
    Private Function ParametersCorrect() As Boolean

        If Not File.Exists(ExeFileBox.Text) Then
            MessageBox.Show("The executable file " & ExeFileBox.Text & " does not exist", "APPEND")
            Return False
        End If

        If Not File.Exists(ParamFileBox.Text) Then
            MessageBox.Show("The parameter file " & ParamFileBox.Text & " does not exist", "APPEND")
            Return False
        End If

        CalpuffFilesTable.DeleteEmptyRows()
        Dim CurrentRow As Integer
        Dim CurrentColumn As Integer

        ' With RowCount = 1 the loop below runs 0 To -1 and checks nothing, so the lone row is
        ' tested here. CurrentRow is still 0 at this point.
        If CalpuffFilesTable.RowCount = 1 And (Not File.Exists(CalpuffFilesTable(0, CurrentRow).Value)) AndAlso Not _
                                                File.Exists(WorkingDirectory & "\" & Trim(CalpuffFilesTable(0, CurrentRow).Value)) Then
            MessageBox.Show("The Calpuff file " & CalpuffFilesTable(0, CurrentRow).Value & " does not exist", "APPEND")
            Return False
        End If

        ' The last table row is left out, matching the rows that CreateControlFile writes.
        For CurrentRow = 0 To CalpuffFilesTable.RowCount - 2

            If (Not File.Exists(CalpuffFilesTable(0, CurrentRow).Value)) AndAlso Not _
                                                File.Exists(WorkingDirectory & "\" & Trim(CalpuffFilesTable(0, CurrentRow).Value)) Then
                MessageBox.Show("The Calpuff file " & CalpuffFilesTable(0, CurrentRow).Value & " does not exist", "APPEND")
                Return False
            End If

            For CurrentColumn = 0 To CalpuffFilesTable.ColumnCount - 1
                If IsNothing(CalpuffFilesTable(CurrentColumn, CurrentRow).Value) Then
                    ' Row and column are shown 1-based, so a missing value at column index 2 in
                    ' row index 0 is reported as cell (1,3).
                    MessageBox.Show("The scaling factor in cell " & "(" & CurrentRow + 1 & "," & CurrentColumn + 1 _
                                    & ") is missing", "APPEND")
                    Return False
                End If
            Next
        Next

        Return True

    End Function

    ''' <summary>
    ''' The working folder and both paths are copied into the config before Update writes it.
    ''' Returns False and shows the object's own message, or a generic one, when IsWriteOk is not
    ''' set.
    ''' </summary>
    Function UpdateCALPROConfig() As Boolean

        ConfigFileInfoCopy.WorkDir = WorkingDirectory
        ConfigFileInfoCopy.Replace("APPEND_EXE", ExeFileBox.Text)
        ConfigFileInfoCopy.Replace("APPEND_PARAM", ParamFileBox.Text)

        ConfigFileInfoCopy.Update()
        If Not ConfigFileInfoCopy.IsWriteOk Then
            If ConfigFileInfoCopy.ErrorMessage <> "" Then
                MsgBox(ConfigFileInfoCopy.ErrorMessage, vbExclamation)
            Else
                MsgBox("Problem while writting the CALPRO config file", vbExclamation)
            End If
            Return False
        End If

        Return True


    End Function

    Private Sub RunButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunButton.Click

        If Not ParametersCorrect() Then Return

        Dim BatchCommands As String
        Dim BatchFileNamePartial As String
        Dim ShortWorkingDirectory As String
        Dim MyProcess As Process 'The program to run
        Dim MsgBoxResult As MsgBoxResult

        BatchFileNamePartial = "run_APPEND.bat"
        MyProcess = New Process

        ' Answering No leaves before the config, the control file or the batch file is written.
        If File.Exists(OutputFileBox.Text) Then
            MsgBoxResult = MsgBox("The List output file " & OutputFileBox.Text & " already exists, do you want to overwrite it?", MsgBoxStyle.YesNo)
            If MsgBoxResult = MsgBoxResult.No Then Return
        End If

        ' This guarantees a trailing backslash. For "D:\runs" the short form gets "\" appended, so
        ' the batch path below becomes that folder followed by run_APPEND.bat.
        If Strings.Right(WorkingDirectory, 1) <> "\" Then 'patch for shortname with GetShortPathName
            ShortWorkingDirectory = Utils.GetShortPathName(WorkingDirectory, Utils.DirectoryPathLength.WindowsXP) & "\"
        Else
            ShortWorkingDirectory = Utils.GetShortPathName(WorkingDirectory, Utils.DirectoryPathLength.WindowsXP)
        End If

        UpdateCALPROConfig()
        If Not CreateControlFile() Then Return
        ' The first two characters give the drive, for example "D:", so the batch switches drive
        ' before the cd line.
        BatchCommands = Strings.Left(ShortWorkingDirectory, 2) & vbCrLf 'note if the output drive (c:) is the same use change option "/d"
        BatchCommands = BatchCommands & "cd """ & ShortWorkingDirectory & """" & vbCrLf
        BatchCommands = BatchCommands & """" & Utils.GetShortPathName(Trim(ExeFileBox.Text), Utils.DirectoryPathLength.WindowsXP) & """" & vbCrLf
        ' The pause keeps the console window open after the executable ends, so its output can be
        ' read.
        BatchCommands = BatchCommands & "pause"

        Try
            ' Any previous run_APPEND.bat in the working folder is overwritten. The .bat is
            ' started directly as the process file name, and a write or start failure lands in the
            ' Catch.
            File.WriteAllText(ShortWorkingDirectory & BatchFileNamePartial, BatchCommands)
            MyProcess.StartInfo.FileName = ShortWorkingDirectory & BatchFileNamePartial
            If File.Exists(MyProcess.StartInfo.FileName) Then
                MyProcess.Start()
            Else
                MsgBox("Unable to find" & MyProcess.StartInfo.FileName & "file", vbExclamation)
            End If
        Catch exc As Exception
            MsgBox(exc.Message)
        End Try
    End Sub

    ''' <summary>
    ''' If the stored folder no longer exists, the dialog is seeded with the executable path
    ''' instead. A chosen folder updates the box, which in turn triggers the config write in
    ''' WorkingDirBox_TextChanged.
    ''' </summary>
    Private Sub BrowseWorkDirButon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseWorkDirButton.Click

        Dim FolderBrowserDialog1 As New FolderBrowserDialog
        ' Sets the root folder where the browsing starts from
        FolderBrowserDialog1.RootFolder = Environment.SpecialFolder.MyComputer
        If System.IO.Directory.Exists(WorkingDirectory) Then
            FolderBrowserDialog1.SelectedPath = WorkingDirectory
        Else
            FolderBrowserDialog1.SelectedPath = System.Windows.Forms.Application.ExecutablePath
        End If

        FolderBrowserDialog1.Description = "Select a Current Working Directory:"

        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            WorkingDirectory = FolderBrowserDialog1.SelectedPath
            WorkingDirBox.Text = WorkingDirectory
            ParamsEdited = True
        End If

    End Sub

    ''' <summary>
    ''' append.inp is built line by line. First comes the file type. Next is the count of data
    ''' files, then two lines per file: its short path and "column1, column2". After that come the
    ''' output file and finally three title lines. For example, two data rows give RowCount 3 and
    ''' the line "2 - Number of input data files".
    ''' </summary>
    Private Function CreateControlFile() As Boolean

        Dim CurrentRow As Integer
        Dim ControlFileName As String
        Dim ControlString As String
        Dim LineSeparater() As String
        ControlFileName = WorkingDirectory & "\" & "append.inp"
        ControlString = ""

        'Add the file type
        If ConcFileOptionBox.Checked Then
            Utils.AddLineTo(ControlString, "1 - File type (1=conc/flux files, 2=RH/visibility files)")
        Else
            Utils.AddLineTo(ControlString, "2 - File type (1=conc/flux files, 2=RH/visibility files)")
        End If

        'Add the number of input files
        Utils.AddLineTo(ControlString, CalpuffFilesTable.RowCount - 1 _
            & " - Number of input data files")
        'Add the Input file names and the period
        For CurrentRow = 0 To CalpuffFilesTable.RowCount - 2
            ' The short path is taken from the cell text as typed, not from the
            ' working-folder-relative form that ParametersCorrect also accepts.
            Utils.AddLineTo(ControlString, Utils.GetShortPathName(Trim(CalpuffFilesTable(0, CurrentRow).Value.ToString), Utils.DirectoryPathLength.WindowsXP))
            ' ToString is called on both cells, which ParametersCorrect has already checked are
            ' not Nothing.
            Utils.AddLineTo(ControlString, CalpuffFilesTable(1, CurrentRow).Value.ToString & ", " & CalpuffFilesTable(2, CurrentRow).Value.ToString)
        Next

        'Add the output file names
        Utils.AddLineTo(ControlString, OutputFileBox.Text)

        'Add the description
        LineSeparater = Split(Replace(ProjectTitleBox.Text, vbCr, ""), vbLf)
        ' A title of "A" CR LF "B" splits into two elements with upper bound 1. ReDim widens it to
        ' four elements, and the loop writes "A", "B" and the Nothing third element. Titles longer
        ' than three lines are cut to their first three.
        If LineSeparater.GetUpperBound(0) < 2 Then
            ReDim Preserve LineSeparater(3)
        End If
        For CurrentRow = 0 To LineSeparater.Length - 1
            If CurrentRow > 2 Then Exit For
            Utils.AddLineTo(ControlString, LineSeparater(CurrentRow))
        Next

        Try
            ' Any existing append.inp is replaced. A write failure returns False, which stops
            ' RunButton_Click before the batch file is made.
            File.WriteAllText(ControlFileName, ControlString)
        Catch exc As Exception
            MsgBox(exc.Message)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Unlike BrowseWorkDirButon_Click, only the field changes here; the text box and the config
    ''' file keep their previous values.
    ''' </summary>
    Private Sub SetWorkingDirectoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim FolderBrowserDialog1 As New FolderBrowserDialog
        ' Sets the root folder where the browsing starts from
        FolderBrowserDialog1.RootFolder = Environment.SpecialFolder.MyComputer
        If System.IO.Directory.Exists(WorkingDirectory) Then
            FolderBrowserDialog1.SelectedPath = WorkingDirectory
        Else
            FolderBrowserDialog1.SelectedPath = System.Windows.Forms.Application.ExecutablePath
        End If

        FolderBrowserDialog1.Description = "Select a Current Working Directory:"

        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            WorkingDirectory = FolderBrowserDialog1.SelectedPath
            ParamsEdited = True
        End If

    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutForm.ShowDialog()
    End Sub

    Private Sub AppendManualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AppendManualToolStripMenuItem.Click
        'Load the APPENDd manual.
        Dim HelpFileName As String = My.Application.Info.DirectoryPath & "\HELP FILES\APPENDHelp.chm"
        If IO.File.Exists(HelpFileName) Then
            Help.ShowHelp(Me, HelpFileName)
        Else
            MsgBox("Help file " & HelpFileName & " can not be found", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub WorkingDirBox_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WorkingDirBox.Validated

        ' Text that is not an existing directory is ignored, so WorkingDirectory keeps its
        ' previous value while the box still shows what was typed.
        If IO.Directory.Exists(WorkingDirBox.Text) Then
            WorkingDirectory = WorkingDirBox.Text
        End If

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click

        Me.Close()

    End Sub

    Private Sub WorkingDirBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WorkingDirBox.TextChanged
        ' Every text change that names an existing directory writes the config file at once.
        ' WorkingDirectory itself is only updated by the Validated handler.
        If IO.Directory.Exists(WorkingDirBox.Text) Then
            ConfigFileInfoCopy.WorkDir = WorkingDirBox.Text
            ConfigFileInfoCopy.Update()
        End If
    End Sub
End Class
