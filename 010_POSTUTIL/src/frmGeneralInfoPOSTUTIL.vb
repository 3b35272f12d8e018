' Main window of the POSTUTIL front end. On construction it reads CALPRO.CFG from the application
' folder into ConfigFileInfoCopy, initialises the PostUtilInfo parameter set from it, and shows
' that set's paths, start date and species lists in labels. Menu handlers open modal child forms
' that receive the same PostUtilParamCopy instance and this form, so edits made there land in the
' shared object. GetParametersFrom refreshes the labels after New, Open or a reset.
' SaveControlFile is the shared save path for Save, Save As, New, Open, Run and closing, and its
' False result lets each caller abort.
Imports System.IO
Public Class frmGeneralInfoPOSTUTIL
    ''' <summary>
    ''' Shared parameter set handed to every child form; its ParamsEdited flag decides whether New,
    ''' Open and closing ask to save.
    ''' </summary>
    Public PostUtilParamCopy As PostUtilInfo
    ''' <summary>
    ''' Configuration read at startup; it seeds the parameters, suggests folders for the file
    ''' dialogs, and receives the working directory and executable and parameter paths when they are
    ''' written back.
    ''' </summary>
    Public ConfigFileInfoCopy As ConfigFileInfo
    Public Sub New()
        ' The path is built from the executable's folder, not the current directory, so the same
        ' CALPRO.CFG is found however the program is launched.
        ConfigFileInfoCopy = New ConfigFileInfo(My.Application.Info.DirectoryPath & "\" & "CALPRO.CFG")
        PostUtilParamCopy = New PostUtilInfo()
        PostUtilParamCopy.Initialise(ConfigFileInfoCopy)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        GetParametersFrom(PostUtilParamCopy)
    End Sub
    ''' <summary>
    ''' Copies values from the given parameter set into the labels and leaves the object unchanged.
    ''' Paths are lower-cased for display only, and an empty optional file name is shown as "...".
    ''' </summary>
    Private Sub GetParametersFrom(ByVal PostUtilParam As PostUtilInfo)
        CurrentDirectoryLabel.Text = PostUtilParam.WorkingDirectory.ToLower
        ExeFileLabel.Text = PostUtilParam.ExecutableFile.ToLower
        ParamFileLabel.Text = PostUtilParam.ParameterFile.ToLower
        ListFileLabel.Text = PostUtilParam.ListOutputFile.ToLower
        ' The title always shows the base name with ".inp" appended, whatever the real extension;
        ' for example, "C:\runs\case1.txt" gives "case1.inp - POSTUTIL", and the initial
        ' "Untitled" gives "Untitled.inp - POSTUTIL".
        Me.Text = Path.GetFileNameWithoutExtension(PostUtilParam.PostutilControlFile) & ".inp - POSTUTIL"
        If PostUtilParam.BackgroundConcentrationFile.Length > 0 Then
            BackgroundFileLabel.Text = PostUtilParam.BackgroundConcentrationFile.ToLower
        Else
            BackgroundFileLabel.Text = "..."
        End If
        If PostUtilParam.DataOutputFile.Length > 0 Then
            DataFileLabel.Text = PostUtilParam.DataOutputFile.ToLower
        Else
            DataFileLabel.Text = "..."
        End If
        ' The start date is split across three labels; the start hour and period length come from
        ' separate fields rather than from the date.
        StartYearLabel.Text = PostUtilParam.ProcStartDate.Year.ToString
        StartMonthLabel.Text = PostUtilParam.ProcStartDate.Month.ToString
        StartDayLabel.Text = PostUtilParam.ProcStartDate.Day.ToString
        StartHourLabel.Text = CStr(PostUtilParam.ProcStartHour)
        PeriodLengthLabel.Text = CStr(PostUtilParam.ProcPeriodLength)

        ' Extra options can be opened only while ammonia processing is on; the state is recomputed
        ' on every refresh, so loading a file can switch it either way.
        If Not PostUtilParam.ProcessAmonia Then
            XtraOptionsToolStripMenuItem.Enabled = False
        Else
            XtraOptionsToolStripMenuItem.Enabled = True
        End If
        Dim ProcSpecies As String
        Dim i As Integer
        ' The loop stops at Length - 2 and the last name is appended without a separator; for
        ' example, {"SO2","NO2","PM10"} becomes "SO2, NO2, PM10", a single name skips the loop,
        ' and an empty array shows "...". The next two lists are joined the same way.
        If PostUtilParam.InputSpecies.Length > 0 Then
            ProcSpecies = ""
            For i = 0 To PostUtilParam.InputSpecies.Length - 2
                ProcSpecies = ProcSpecies & PostUtilParam.InputSpecies(i) & ", "
            Next i
            ProcSpecies = ProcSpecies & PostUtilParam.InputSpecies(PostUtilParam.InputSpecies.Length - 1)
        Else
            ProcSpecies = "..."
        End If
        SpeciesProcessedLabel.Text = ProcSpecies

        If PostUtilParam.ComputedSpeciesNames.Length > 0 Then
            ProcSpecies = ""
            For i = 0 To PostUtilParam.ComputedSpeciesNames.Length - 2
                ProcSpecies = ProcSpecies & PostUtilParam.ComputedSpeciesNames(i) & ", "
            Next i
            ProcSpecies = ProcSpecies & PostUtilParam.ComputedSpeciesNames(PostUtilParam.ComputedSpeciesNames.Length - 1)
        Else
            ProcSpecies = "..."
        End If
        SpeciesComputedLabel.Text = ProcSpecies

        If PostUtilParam.WrittenOutSpecies.Length > 0 Then
            ProcSpecies = ""
            For i = 0 To PostUtilParam.WrittenOutSpecies.Length - 2
                ProcSpecies = ProcSpecies & PostUtilParam.WrittenOutSpecies(i) & ", "
            Next i
            ProcSpecies = ProcSpecies & PostUtilParam.WrittenOutSpecies(PostUtilParam.WrittenOutSpecies.Length - 1)
        Else
            ProcSpecies = "..."
        End If
        SpeciesWrittenOutLabel.Text = ProcSpecies
    End Sub
    ''' <summary>
    ''' Lets the user pick any file and opens it with the configured text editor, quoting the file
    ''' name so that paths with spaces reach the editor as one argument.
    ''' </summary>
    Private Sub ViewFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewFileToolStripMenuItem.Click
        Dim FileBrowseDlg As OpenFileDialog = New OpenFileDialog()
        Dim EditorSelectDlg As OpenFileDialog = New OpenFileDialog()
        Dim TextEditorProcess As Process = New Process
        Dim Response As MsgBoxResult
        FileBrowseDlg.FilterIndex = 1
        FileBrowseDlg.Filter = "List (*.lst)|*.lst|Input (*.inp)|*.inp|Data (*.dat)|*.dat|All (*.*)|*.*"
        FileBrowseDlg.InitialDirectory = ConfigFileInfoCopy.GuessBrowsingFolder(PostUtilParamCopy.WorkingDirectory)
        FileBrowseDlg.Title = "Choose a file to view or edit"
        If FileBrowseDlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            TextEditorProcess.StartInfo.FileName = PostUtilParamCopy.TextEditor
            TextEditorProcess.StartInfo.Arguments = """" & FileBrowseDlg.FileName & """"
            ' Only an editor path that exists as a file is started directly; otherwise the user
            ' may browse for another program.
            If File.Exists(TextEditorProcess.StartInfo.FileName) Then
                TextEditorProcess.Start()
            Else
                Response = MsgBox("Can not found " & PostUtilParamCopy.TextEditor & " Would you like to give another location", MsgBoxStyle.YesNo)
                If Response = MsgBoxResult.Yes Then
                    EditorSelectDlg.FilterIndex = 1
                    EditorSelectDlg.Filter = "Notepad (*.exe)|*.exe|All (*.*)|*.*"
                    EditorSelectDlg.InitialDirectory = ConfigFileInfoCopy.GuessBrowsingFolder(PostUtilParamCopy.WorkingDirectory)
                    If EditorSelectDlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                        ' Arguments were already set above, so the newly chosen editor opens the
                        ' same file, and the choice is kept in TextEditor for later views.
                        TextEditorProcess.StartInfo.FileName = EditorSelectDlg.FileName
                        PostUtilParamCopy.TextEditor = EditorSelectDlg.FileName
                        TextEditorProcess.Start()
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows the child modally and disposes it once it returns, so each menu click builds a fresh
    ''' child form.
    ''' </summary>
    Private Sub ShowForm(ByVal POSTUTILForm As Form)
        POSTUTILForm.ShowDialog()
        POSTUTILForm.Dispose()
    End Sub
    ''' <summary>
    ''' The only handler that passes True as the sequence flag; the other child-form handlers pass
    ''' False or no flag.
    ''' </summary>
    Private Sub SequentialToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SequentialToolStripMenuItem.Click
        Dim NewChildForm As frmInputsPOSTUTIL
        Const Seq As Boolean = True
        NewChildForm = New frmInputsPOSTUTIL(PostUtilParamCopy, Seq, Me)
        ' Each child is filled from the shared parameter set explicitly after construction and
        ' before it is shown.
        NewChildForm.GetParametersFrom(PostUtilParamCopy)
        ShowForm(NewChildForm)
        ' Under Mono the last step's closing leaves this form disabled.
        Me.Enabled = True
    End Sub

    Private Sub InputsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IinputsToolStripMenuItem.Click
        Dim NewChildForm As frmInputsPOSTUTIL
        Const Seq As Boolean = False
        NewChildForm = New frmInputsPOSTUTIL(PostUtilParamCopy, Seq, Me)
        NewChildForm.GetParametersFrom(PostUtilParamCopy)
        ShowForm(NewChildForm)
    End Sub
    Private Sub SpeciesInfoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeciesInfoToolStripMenuItem.Click
        Const Seq As Boolean = False
        ' Species info and extra options both take Nothing as their first constructor argument,
        ' followed by the same shared set and this form.
        Dim NewChildForm As frmSpeciesInfoPOSTUTIL = New frmSpeciesInfoPOSTUTIL(Nothing, PostUtilParamCopy, Seq, Me)
        NewChildForm.GetParametersFrom(PostUtilParamCopy)
        ShowForm(NewChildForm)
    End Sub
    Private Sub XtraOptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XtraOptionsToolStripMenuItem.Click
        Const Seq As Boolean = False
        Dim NewChildForm As frmXtraOptionsPOSTUTIL = New frmXtraOptionsPOSTUTIL(Nothing, PostUtilParamCopy, Seq, Me)
        NewChildForm.GetParametersFrom(PostUtilParamCopy)
        ShowForm(NewChildForm)
    End Sub
    Private Sub SystemParametersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SystemParametersToolStripMenuItem.Click
        ' The system parameters form takes only the shared set and this form, with no sequence
        ' flag.
        Dim NewChildForm As frmSystemParamPOSTUTIL = New frmSystemParamPOSTUTIL(PostUtilParamCopy, Me)
        NewChildForm.GetParametersFrom(PostUtilParamCopy)
        ShowForm(NewChildForm)
    End Sub
    ''' <summary>
    ''' Returns False only when the user cancels the save dialog. A dialog appears when the file is
    ''' still "Untitled" or when SaveAs is requested; otherwise the file is saved silently to its
    ''' current path. On success ParamsEdited is cleared.
    ''' </summary>
    Private Function SaveControlFile(Optional ByVal SaveAs As Boolean = False) As Boolean
        If PostUtilParamCopy.PostutilControlFile = "Untitled" Or SaveAs Then
            Dim FileSaveDlg As SaveFileDialog = New SaveFileDialog()
            FileSaveDlg.FilterIndex = 1
            ' Restore previously selected directory.
            FileSaveDlg.RestoreDirectory = True
            ' Initial Directory
            FileSaveDlg.InitialDirectory = ConfigFileInfoCopy.GuessBrowsingFolder(PostUtilParamCopy.WorkingDirectory)
            If SaveAs Then
                FileSaveDlg.Filter = "POSTUTIL Input (*.inp)|*.inp|All (*.*)|*.*"
                FileSaveDlg.Title = "Save POSTUTIL Input file As"
            Else
                ' The first save of an untitled file suggests "postutil.inp" and offers only the
                ' .inp filter; Save As also allows all files.
                FileSaveDlg.FileName = "postutil.inp"
                FileSaveDlg.Filter = "POSTUTIL Input (*.inp)|*.inp"
                FileSaveDlg.Title = "Choose a POSTUTIL Input File Name"
            End If

            If FileSaveDlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                PostUtilParamCopy.Save(FileSaveDlg.FileName)
                ' The title and PostutilControlFile follow the chosen name, so later plain saves
                ' go to it without asking.
                Me.Text = Path.GetFileNameWithoutExtension(FileSaveDlg.FileName) & ".inp - POSTUTIL"
                PostUtilParamCopy.PostutilControlFile = FileSaveDlg.FileName
            Else
                Return False
            End If
        Else
            PostUtilParamCopy.Save(PostUtilParamCopy.PostutilControlFile)
        End If
        PostUtilParamCopy.ParamsEdited = False
        Return True
    End Function
    ''' <summary>
    ''' Yes resets the parameters only if both the save and the CALPRO configuration update succeed;
    ''' No discards the changes and resets; Cancel leaves everything unchanged. A reset
    ''' re-initialises from the configuration and refreshes the labels.
    ''' </summary>
    Private Sub MenuNewFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuNewFile.Click
        Dim Ans As MsgBoxResult
        If PostUtilParamCopy.ParamsEdited Then
            Ans = MsgBox("The parameters in the " & PostUtilParamCopy.PostutilControlFile & " control file have been changed, do you want to save it?", MsgBoxStyle.YesNoCancel, "Save control file")
            If Ans = MsgBoxResult.Yes Then
                If Not SaveControlFile() Then Exit Sub
                If Not PostUtilParamCopy.UpdateCALPROConfig() Then
                    Exit Sub
                End If
                PostUtilParamCopy.Initialise(ConfigFileInfoCopy)
                GetParametersFrom(PostUtilParamCopy)
            ElseIf Ans = MsgBoxResult.No Then
                PostUtilParamCopy.Initialise(ConfigFileInfoCopy)
                GetParametersFrom(PostUtilParamCopy)
            End If
        Else
            PostUtilParamCopy.Initialise(ConfigFileInfoCopy)
            GetParametersFrom(PostUtilParamCopy)
        End If
    End Sub

    Private Sub MenuSaveFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSaveFile.Click
        SaveControlFile()
    End Sub

    Private Sub MenuSaveAsFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSaveAsFile.Click
        SaveControlFile(True)
    End Sub

    ''' <summary>
    ''' Unsaved changes are handled as in New, except that Cancel leaves explicitly and No falls
    ''' through to the open dialog without saving.
    ''' </summary>
    Private Sub MenuOpenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuOpenFile.Click
        Dim FileBrowseDlg As OpenFileDialog = New OpenFileDialog()
        Dim Ans As MsgBoxResult
        If PostUtilParamCopy.ParamsEdited Then
            Ans = MsgBox("The parameters in the " & PostUtilParamCopy.PostutilControlFile & " control file have been changed, do you want to save it?", MsgBoxStyle.YesNoCancel, "Save control file")
            If Ans = MsgBoxResult.Yes Then
                If Not SaveControlFile() Then Exit Sub
                If Not PostUtilParamCopy.UpdateCALPROConfig() Then
                    Exit Sub
                End If
            ElseIf Ans = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If
        FileBrowseDlg.FilterIndex = 1
        ' Restore previously selected directory.
        FileBrowseDlg.RestoreDirectory = True
        FileBrowseDlg.Filter = "POSTUTIL Input (*.inp)|*.inp|All (*.*)|*.*"
        ' Initial Directory
        FileBrowseDlg.InitialDirectory = ConfigFileInfoCopy.GuessBrowsingFolder(PostUtilParamCopy.WorkingDirectory)
        FileBrowseDlg.Title = "Choose a POSTUTIL Input File Name"
        If FileBrowseDlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' The control file name, edited flag, working directory and labels change only when
            ' Read reports success.
            If PostUtilParamCopy.Read(FileBrowseDlg.FileName) Then
                PostUtilParamCopy.ParamsEdited = False
                PostUtilParamCopy.PostutilControlFile = FileBrowseDlg.FileName
                ' The working directory becomes the opened file's folder, so the next run's batch
                ' file and cd command target it.
                PostUtilParamCopy.WorkingDirectory = Path.GetDirectoryName(PostUtilParamCopy.PostutilControlFile)
                GetParametersFrom(PostUtilParamCopy)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Confirms overwriting the list output, saves the control file so the run uses the current
    ''' values, then writes a batch file into the working directory and starts it.
    ''' </summary>
    Private Sub RunPOSTUTILToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunPOSTUTILToolStripMenuItem.Click
        Const CALPRO_BAT As String = "run_postutil.bat"
        Dim TextLines As String
        Dim RunCalProBatch As Process = New Process
        Dim ShortPath As String
        If File.Exists(PostUtilParamCopy.ListOutputFile) Then
            Dim Response As MsgBoxResult
            Response = MsgBox("The List output file " & PostUtilParamCopy.ListOutputFile & " already exists, do you want to overwrite it?", MsgBoxStyle.YesNo)
            If Response = MsgBoxResult.No Then Exit Sub
        End If
        ' If the save dialog is cancelled, nothing is run and no batch file is written.
        If Not SaveControlFile() Then Exit Sub
        ' Check if the working directory is ending with "\". It will always be after a browsing or after reading the configuration file
        ' but if the user typed it in the text box, it may forget the last "\"   
        If Microsoft.VisualBasic.Right(PostUtilParamCopy.WorkingDirectory, 1) <> "\" Then
            ShortPath = Utils.GetShortPathName(PostUtilParamCopy.WorkingDirectory, Utils.DirectoryPathLength.WindowsXP) & "\"
        Else
            ShortPath = Utils.GetShortPathName(PostUtilParamCopy.WorkingDirectory, Utils.DirectoryPathLength.WindowsXP)
        End If
        ' The first batch line is the drive alone (for example, "D:" from "D:\runs\"), so the
        ' following cd also works when the batch starts on another drive.
        TextLines = Microsoft.VisualBasic.Left(ShortPath, 2) & vbCrLf
        TextLines = TextLines & "cd """ & ShortPath & """" & vbCrLf
        ' The executable is quoted and given by its short path, followed by a space and then the
        ' control file as its argument.
        TextLines = TextLines & """" & Utils.GetShortPathName(PostUtilParamCopy.ExecutableFile, Utils.DirectoryPathLength.WindowsXP) & """ "
        ' The control file goes with its short path, so it is found wherever it was saved; the
        ' cd line above sets the folder the run works in. Short paths keep spaces out of the
        ' command line.
        TextLines = TextLines & Utils.GetShortPathName(PostUtilParamCopy.PostutilControlFile, Utils.DirectoryPathLength.WindowsXP) & vbCrLf
        ' The pause keeps the console window open after POSTUTIL ends so its messages can be read.
        TextLines = TextLines & "pause"
        Try
            ' The batch file is written into the working directory and replaces any earlier copy.
            ' Any error in writing or starting it is reported here.
            File.WriteAllText(ShortPath & CALPRO_BAT, TextLines)
            ' The .bat file is started by name, so the shell's association for batch files runs
            ' it.
            RunCalProBatch.StartInfo.FileName = ShortPath & CALPRO_BAT
            If File.Exists(RunCalProBatch.StartInfo.FileName) Then
                RunCalProBatch.Start()
            Else
                MsgBox("Unable to find" & RunCalProBatch.StartInfo.FileName & "file", MsgBoxStyle.Exclamation)
            End If
        Catch exp As Exception
            MsgBox(exp.Message)
        End Try
    End Sub
    Private Sub POSTUTILManualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles POSTUTILManualToolStripMenuItem.Click
        ' The compiled help file is looked for in a "HELP FILES" subfolder of the application
        ' folder.
        Dim CompleteFileName As String = My.Application.Info.DirectoryPath & "\" & "HELP FILES\POSTUTILHelp.chm"
        If File.Exists(CompleteFileName) Then
            Help.ShowHelp(Me, CompleteFileName)
        Else
            MsgBox("Help file " & CompleteFileName & " can not be found", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub AboutPOSTUTILMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutPOSTUTILMenuItem.Click
        My.Forms.AboutForm.ShowDialog()
    End Sub

    Private Sub MenuExitFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuExitFile.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' When there are unsaved edits, Yes first writes the working directory and the executable and
    ''' parameter paths to the configuration (a write failure is reported but does not stop the
    ''' close), then saves the control file; cancelling that save dialog keeps the form open. Cancel
    ''' keeps it open, and No closes without saving.
    ''' </summary>
    Private Sub frmGeneralInfoPOSTUTIL_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If PostUtilParamCopy.ParamsEdited Then
            DialogResult = MessageBox.Show("Save changes before clsoing ?", "", MessageBoxButtons.YesNoCancel)
            If DialogResult = DialogResult.Yes Then
                ConfigFileInfoCopy.WorkDir = PostUtilParamCopy.WorkingDirectory
                ConfigFileInfoCopy.Replace("POSTUTIL_EXE", PostUtilParamCopy.ExecutableFile)
                ConfigFileInfoCopy.Replace("POSTUTIL_PARAM", PostUtilParamCopy.ParameterFile)
                ConfigFileInfoCopy.Update()
                If Not ConfigFileInfoCopy.IsWriteOk Then
                    MsgBox(ConfigFileInfoCopy.ErrorMessage, MsgBoxStyle.Exclamation)
                End If
                If Not SaveControlFile() Then e.Cancel = True
            ElseIf DialogResult = DialogResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The browser starts at the current working directory if it exists, otherwise at the
    ''' application's startup folder.
    ''' </summary>
    Private Sub MenuSetWorkingDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSetWorkingDir.Click
        Dim Dirdlg As FolderBrowserDialog = New FolderBrowserDialog
        Dirdlg.RootFolder = Environment.SpecialFolder.MyComputer
        If Directory.Exists(PostUtilParamCopy.WorkingDirectory) Then
            Dirdlg.SelectedPath = PostUtilParamCopy.WorkingDirectory
        Else
            Dirdlg.SelectedPath = Application.StartupPath
        End If
        Dirdlg.Description = "Select a Current Working Directory:"
        If Dirdlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            PostUtilParamCopy.WorkingDirectory = Dirdlg.SelectedPath
            ' The list output file keeps its name but moves to the new folder; for example,
            ' "C:\old\out.lst" with new folder "D:\new" becomes "D:\new\out.lst".
            PostUtilParamCopy.ListOutputFile = PostUtilParamCopy.WorkingDirectory & "\" & Path.GetFileName(PostUtilParamCopy.ListOutputFile)
            CurrentDirectoryLabel.Text = PostUtilParamCopy.WorkingDirectory
            PostUtilParamCopy.ParamsEdited = True
            ' The new working directory is written to the configuration file at once, while the
            ' control file only gets the change when it is saved.
            ConfigFileInfoCopy.WorkDir = PostUtilParamCopy.WorkingDirectory
            ConfigFileInfoCopy.Update()
        End If
    End Sub
End Class
