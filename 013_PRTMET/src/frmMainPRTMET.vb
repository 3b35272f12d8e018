' Main window of the PRTMET front end. It holds one PrtmetInfo with the run parameters and one
' ConfigFileInfo for CALPRO.CFG in the application folder; it fills the controls from the
' parameters and copies them back before any save or run. The met input box drives most state:
' each change that names an existing file is read through CInfoView, which sets the layer count,
' processing period and grid cells, and enables menu items 1 and 2. Save, Save As, New, Open, Run
' and closing validate with ParametersCorrect, copy the controls with CopyParametersTo and then
' call SavePRTMETControlFile; a control file still named Untitled afterwards means the name dialog
' was cancelled. Working-folder changes are written to CALPRO.CFG as they happen, and Run writes a
' batch file in that folder and starts it.
Imports System.IO

Public Class frmMainPRTMET

    Dim PrtmetParamCopy As PrtmetInfo
    Dim ConfigFileCopy As ConfigFileInfo

    Sub New()
        ' The config object is built first because Initialise takes its defaults from it. New and
        ' Open reuse the same ConfigFileCopy to reset the parameters, and working-folder changes
        ' are written back through it.
        ConfigFileCopy = New ConfigFileInfo(My.Application.Info.DirectoryPath & "\CALPRO.CFG")
        PrtmetParamCopy = New PrtmetInfo()
        PrtmetParamCopy.Initialise(ConfigFileCopy)
        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez tout code d'initialisation après l'appel InitializeComponent().
        GetParametersFrom(PrtmetParamCopy)


    End Sub

    ''' <summary>
    ''' Runs for typing, for browsing and for programmatic fills alike. Any change marks the
    ''' parameters edited, but only text naming an existing file triggers a read. The read uses
    ''' CALMET format when ImportCalmetDatButton is checked and M3D otherwise. A failed read
    ''' disables menu items 1 and 2 and clears the box, which raises this handler again; with empty
    ''' text File.Exists is False, so that second pass only sets ParamsEdited.
    ''' </summary>
    Private Sub MetInputFile_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MetInputFile.TextChanged
        Dim MetFileFormat As String
        If ImportCalmetDatButton.Checked Then
            MetFileFormat = "CALMET"
        Else
            MetFileFormat = "M3D"
        End If
        PrtmetParamCopy.ParamsEdited = True
        If File.Exists(CType(sender, TextBox).Text) Then
            PrtmetParamCopy.ImportMetFile = True
            ' MetInfo is created on the first read and reused by every later one.
            If IsNothing(PrtmetParamCopy.MetInfo) Then
                PrtmetParamCopy.MetInfo = New CInfoView
            End If
            If PrtmetParamCopy.MetInfo.Read(CType(sender, TextBox).Text, MetFileFormat) Then
                PrtmetParamCopy.MetFileImported = True
                PrtmetParamCopy.NumberOfLayers = PrtmetParamCopy.MetInfo.NLayers
                ' The stored met file, shown again after Open, keeps the period and cells read with it.
                If CType(sender, TextBox).Text <> PrtmetParamCopy.MetFile Then
                ' The period comes from the file's own start and end. For a file starting on 1
                ' March at 01:00 in a non-leap year, JulianDayStart is 60 and the start time is
                ' 01:00:00. Begin and end cells are reset to 0 for a newly chosen file.
                PrtmetParamCopy.ProcPeriodStartDate = PrtmetParamCopy.MetInfo.StartDateTime
                PrtmetParamCopy.ProcPeriodEndDate = PrtmetParamCopy.MetInfo.EndDateTime
                PrtmetParamCopy.ProcPeriodStartTime.CTime(PrtmetParamCopy.MetInfo.StartDateTime.Hour, PrtmetParamCopy.MetInfo.StartDateTime.Minute, PrtmetParamCopy.MetInfo.StartDateTime.Second)
                PrtmetParamCopy.ProcPeriodEndTime.CTime(PrtmetParamCopy.MetInfo.EndDateTime.Hour, PrtmetParamCopy.MetInfo.EndDateTime.Minute, PrtmetParamCopy.MetInfo.EndDateTime.Second)
                PrtmetParamCopy.JulianDayStart = PrtmetParamCopy.ProcPeriodStartDate.DayOfYear
                PrtmetParamCopy.JulianDayEnd = PrtmetParamCopy.ProcPeriodEndDate.DayOfYear
                PrtmetParamCopy.MetGridBeginCell(0) = 0
                PrtmetParamCopy.MetGridBeginCell(1) = 0
                PrtmetParamCopy.MetGridEndCell(0) = 0
                PrtmetParamCopy.MetGridEndCell(1) = 0
                End If
                ' These two items are enabled only after a successful read; New and Open disable
                ' them together as well.
                MenuMain.Items(1).Enabled = True
                MenuMain.Items(2).Enabled = True
            Else
                MenuMain.Items(1).Enabled = False
                MenuMain.Items(2).Enabled = False
                CType(sender, TextBox).Text = ""
                PrtmetParamCopy.MetFileImported = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Picks the start folder for a file dialog from typed text. An existing folder is returned
    ''' with a trailing backslash, so C:\runs gives C:\runs\. A file path gives its parent folder if
    ''' that folder exists, so C:\runs\met.dat gives C:\runs. Blank or unusable text falls back to
    ''' the stored working directory.
    ''' </summary>
    Private Function GuessBrowsingFolder(ByVal FileName As String) As String

        FileName = Trim(FileName)
        If Len(FileName) = 0 Then
            Return PrtmetParamCopy.WorkingDirectory
        ElseIf Directory.Exists(FileName & "\") Then
            Return System.IO.Path.GetFullPath(FileName & "\")
        ElseIf System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(FileName)) Then
            Return System.IO.Path.GetDirectoryName(FileName)
        Else
            Return PrtmetParamCopy.WorkingDirectory
        End If
    End Function
    ''' <summary>
    ''' Works like the one-argument form, but tries one more folder before falling back to the
    ''' working directory: the folder of the path kept in the parameters. So a dialog opened over a
    ''' mistyped box still starts where that file was last set.
    ''' </summary>
    Private Function GuessBrowsingFolder(ByVal Info As String, ByVal FileNameFromConfigFile As String) As String
        Info = Trim(Info)
        If Len(Info) = 0 Then
            Return PrtmetParamCopy.WorkingDirectory
        ElseIf Directory.Exists(Info & "\") Then
            Return System.IO.Path.GetFullPath(Info & "\")
        ElseIf System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(Info)) Then
            Return System.IO.Path.GetDirectoryName(Info)
        ElseIf System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(FileNameFromConfigFile)) Then
            Return System.IO.Path.GetDirectoryName(FileNameFromConfigFile)
        Else
            Return PrtmetParamCopy.WorkingDirectory
        End If
    End Function

    ''' <summary>
    ''' Replaces the form's parameter object with p and pushes its values into the controls.
    ''' Assigning a text box raises its TextChanged handler when the text differs, so loading a met
    ''' file name here reads that file and loading a working folder writes it to CALPRO.CFG.
    ''' ImportMetFile pairs with ImportCalmetDatButton, and ConvertFileNameToLowerCase with
    ''' ConvertToUpperCaseButtonNo; FormChanged and CopyParametersTo use the same pairs.
    ''' </summary>
    Sub GetParametersFrom(ByVal p As PrtmetInfo)
        PrtmetParamCopy = p

        ' The title shows the control file's base name with .inp, so C:\runs\case1.inp gives
        ' "case1.inp - PRTMET".
        Me.Text = Path.GetFileNameWithoutExtension(PrtmetParamCopy.PrtmetControlFile) & ".inp" & " - " & "PRTMET"
        If PrtmetParamCopy.ImportMetFile Then
            Import3dDatButton.Checked = False
            ImportCalmetDatButton.Checked = True
        Else
            Import3dDatButton.Checked = True
            ImportCalmetDatButton.Checked = False
        End If

        CurrentDirectory.Text = PrtmetParamCopy.WorkingDirectory
        MetInputFile.Text = PrtmetParamCopy.MetFile
        ExecutableFile.Text = PrtmetParamCopy.ExecutableFile
        ParameterFile.Text = PrtmetParamCopy.ParameterFile
        PrtmetListFile.Text = PrtmetParamCopy.ListOutputFile
        If PrtmetParamCopy.ConvertFileNameToLowerCase Then
            ConvertToUpperCaseButtonYes.Checked = False
            ConvertToUpperCaseButtonNo.Checked = True
        Else
            ConvertToUpperCaseButtonYes.Checked = True
            ConvertToUpperCaseButtonNo.Checked = False
        End If

    End Sub
    ''' <summary>
    ''' Compares the trimmed controls with the stored parameters; any difference sets ParamsEdited
    ''' and returns True. It never clears the flag, so edits made earlier through the met box or the
    ''' sub-forms still count. After a save with ConvertToUpperCaseButtonYes checked the stored
    ''' paths are upper-cased, so a box showing c:\runs against a stored C:\RUNS counts as a change.
    ''' </summary>
    Private Function FormChanged() As Boolean

        If Trim(MetInputFile.Text) <> PrtmetParamCopy.MetFile _
                Or Trim(CurrentDirectory.Text) <> PrtmetParamCopy.WorkingDirectory _
                Or Trim(ExecutableFile.Text) <> PrtmetParamCopy.ExecutableFile _
                Or Trim(ParameterFile.Text) <> PrtmetParamCopy.ParameterFile _
                Or Trim(PrtmetListFile.Text) <> PrtmetParamCopy.ListOutputFile _
                Or ImportCalmetDatButton.Checked <> PrtmetParamCopy.ImportMetFile _
                Or ConvertToUpperCaseButtonNo.Checked <> PrtmetParamCopy.ConvertFileNameToLowerCase Then
            PrtmetParamCopy.ParamsEdited = True
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Checks the controls in a fixed order, stops at the first problem with a message and returns
    ''' False. It has side effects: it may create the working folder, it writes CALPRO.CFG through
    ''' CurrentDirectory_TextChanged, and it reads the parameter file. The list file only has to be
    ''' non-blank.
    ''' </summary>
    Private Function ParametersCorrect() As Boolean

        If Len(Trim(CurrentDirectory.Text)) = 0 Then
            MsgBox("Please specify a current working directory ", MsgBoxStyle.Exclamation)
            Return False
        End If

        ' Declining to create the folder fails validation. So does a result from
        ' Utils.CreateFolder that is Nothing or does not exist.
        If Not Directory.Exists(CurrentDirectory.Text) Then
            Dim Rep As MsgBoxResult
            Rep = MsgBox("The current working directory " & CurrentDirectory.Text & _
                         " does not exist, would you like to create it?", MsgBoxStyle.YesNo)
            If Rep = MsgBoxResult.Yes Then
                Dim NewDir As DirectoryInfo = Utils.CreateFolder(CurrentDirectory.Text)
                If NewDir Is Nothing OrElse Not (NewDir.Exists) Then
                    MsgBox("Unable to create specified directory, the name must be invalid" & CurrentDirectory.Text & "please specify a valid directory name", MsgBoxStyle.Exclamation)
                    Return False
                Else
                    ' The handler writes the new folder to the config file; it is called here too, since
                    ' the same text raises no TextChanged.
                    CurrentDirectory.Text = NewDir.FullName
                    CurrentDirectory_TextChanged(CurrentDirectory, EventArgs.Empty)
                End If
            Else
                Return False
            End If
        End If

        ' A met file is required only when ImportCalmetDatButton is checked. A name that
        ' File.Exists rejects is then passed to IsFileWithRelPathExist along with the working
        ' folder plus a backslash.
        If ImportCalmetDatButton.Checked Then
            If Len(Trim(MetInputFile.Text)) = 0 Then
                MsgBox("Please specify a met data file ", MsgBoxStyle.Exclamation)
                Return False
            End If

            If Not File.Exists(MetInputFile.Text) And Not PrtmetParamCopy.IsFileWithRelPathExist(MetInputFile.Text, CurrentDirectory.Text & "\") Then
                MsgBox("The met data file " & MetInputFile.Text & " can not be found ", MsgBoxStyle.Exclamation)
                Return False
            End If
        End If


        If Len(Trim(ExecutableFile.Text)) = 0 Then
            MsgBox("Please specify a PRTMET executable file ", MsgBoxStyle.Exclamation)
            Return False
        End If

        If Not File.Exists(ExecutableFile.Text) Then
            MsgBox("The PRTMET executable file " & ExecutableFile.Text & " can not be found", MsgBoxStyle.Exclamation)
            Return False
        End If
        If Len(Trim(ParameterFile.Text)) = 0 Then
            MsgBox("Please specify a PRTMET parameter file ", MsgBoxStyle.Exclamation)
            Return False
        End If

        If Not File.Exists(ParameterFile.Text) Then
            MsgBox("The PRTMET parameter file " & ParameterFile.Text & " can not be found", MsgBoxStyle.Exclamation)
            Return False
        End If

        ' ReadParamFile is given the parameter file and the two limit fields that the grid checks
        ' below compare against.
        Utils.ReadParamFile(ParameterFile.Text, PrtmetParamCopy.MaxNX, PrtmetParamCopy.MaxNY)


        ' With an imported met file, the grid size read from that file is checked; otherwise the
        ' stored end cells are checked. For example, NX of 120 against MaxNX of 100 fails with the
        ' x-direction message.
        If PrtmetParamCopy.MetFileImported Then
            If PrtmetParamCopy.MetInfo.NX > PrtmetParamCopy.MaxNX Then
                MsgBox("The met grid size in the x direction exceeds the value specified in the parameter file")
                Return False
            End If
            If PrtmetParamCopy.MetInfo.NY > PrtmetParamCopy.MaxNY Then
                MsgBox("The met grid size in the y direction exceeds the value specified in the parameter file")
                Return False
            End If
        Else
            If PrtmetParamCopy.MetGridEndCell(0) > PrtmetParamCopy.MaxNX Then
                MsgBox("The size of the meteorological grid specified in the x direction exceeds the value specified in the parameter file")
                Return False
            End If
            If PrtmetParamCopy.MetGridEndCell(1) > PrtmetParamCopy.MaxNY Then
                MsgBox("The size of the meteorological grid in the y direction exceeds the value specified in the parameter file")
                Return False
            End If

        End If

        If Len(Trim(PrtmetListFile.Text)) = 0 Then
            MsgBox("Please specify a PRTMET list file ", MsgBoxStyle.Exclamation)
            Return False
        End If

        Return True
    End Function
    ''' <summary>
    ''' Writes the controls back into p. Each path field is left holding its text box contents,
    ''' upper-cased when ConvertFileNameToLowerCase is False (ConvertToUpperCaseButtonYes checked),
    ''' so c:\runs\met.dat becomes C:\RUNS\MET.DAT. Only the two flags and the paths are copied;
    ''' period, grid and output settings keep whatever the met read or the sub-forms left in p.
    ''' </summary>
    Private Sub CopyParametersTo(ByVal p As PrtmetInfo)
        p.ConvertFileNameToLowerCase = ConvertToUpperCaseButtonNo.Checked
        p.ImportMetFile = ImportCalmetDatButton.Checked
        p.MetFile = Utils.GetLongPathName(Trim(MetInputFile.Text), Utils.DirectoryPathLength.WindowsXP)
        p.WorkingDirectory = Utils.GetLongPathName(Trim(CurrentDirectory.Text), Utils.DirectoryPathLength.WindowsXP)
        p.ExecutableFile = Utils.GetLongPathName(Trim(ExecutableFile.Text), Utils.DirectoryPathLength.WindowsXP)
        p.ParameterFile = Utils.GetLongPathName(Trim(ParameterFile.Text), Utils.DirectoryPathLength.WindowsXP)
        p.ListOutputFile = Utils.GetLongPathName(Trim(PrtmetListFile.Text), Utils.DirectoryPathLength.WindowsXP)
        If p.ConvertFileNameToLowerCase Then
            p.MetFile = MetInputFile.Text
            p.WorkingDirectory = CurrentDirectory.Text
            p.ExecutableFile = ExecutableFile.Text
            p.ParameterFile = ParameterFile.Text
            p.ListOutputFile = PrtmetListFile.Text
        Else
            p.MetFile = MetInputFile.Text.ToUpper()
            p.WorkingDirectory = CurrentDirectory.Text.ToUpper()
            p.ExecutableFile = ExecutableFile.Text.ToUpper()
            p.ParameterFile = ParameterFile.Text.ToUpper()
            p.ListOutputFile = PrtmetListFile.Text.ToUpper()
        End If
    End Sub
    ''' <summary>
    ''' One handler serves all five browse buttons; the sender picks the dialog, filter, title and
    ''' target box. Setting a box's text raises its TextChanged handler, so a chosen met file is
    ''' read at once and a chosen folder is written to CALPRO.CFG. The folder choice is also stored
    ''' straight into WorkingDirectory.
    ''' </summary>
    Private Sub Browse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles BrowsePmt.Click, BrowseExe.Click, BrowseLst.Click, BrowseFolder.Click, _
    BrowseCtrlCalmet.Click

        Dim BrowseFileDiag As New OpenFileDialog
        Dim BrowseFolderDiag As New FolderBrowserDialog
        If sender.Equals(BrowseFolder) Then
            BrowseFolderDiag.RootFolder = Environment.SpecialFolder.MyComputer
            If Directory.Exists(CurrentDirectory.Text) Then
                BrowseFolderDiag.SelectedPath = CurrentDirectory.Text
            Else
                BrowseFolderDiag.SelectedPath = PrtmetParamCopy.WorkingDirectory
            End If

            BrowseFolderDiag.Description = "Select a Current Working Directory:"
            If BrowseFolderDiag.ShowDialog = Windows.Forms.DialogResult.OK Then
                CurrentDirectory.Text = BrowseFolderDiag.SelectedPath
                PrtmetParamCopy.WorkingDirectory = BrowseFolderDiag.SelectedPath
            End If

        Else
            BrowseFileDiag.FilterIndex = 1

            ' RestoreDirectory puts the process's current directory back after the dialog closes,
            ' so browsing does not shift it.
            BrowseFileDiag.RestoreDirectory = True

            If sender.Equals(BrowseCtrlCalmet) Then
                BrowseFileDiag.Filter = "Data Input (*.dat)|*.dat|All (*.*)|*.*"
                BrowseFileDiag.InitialDirectory = GuessBrowsingFolder(MetInputFile.Text)
                BrowseFileDiag.Title = "Choose a meteorological data File"

                If BrowseFileDiag.ShowDialog = Windows.Forms.DialogResult.OK Then

                    MetInputFile.Text = BrowseFileDiag.FileName
                End If
            ElseIf sender.Equals(BrowseExe) Then
                BrowseFileDiag.Filter = "PRTMET Executable (*.exe)|*.exe|All (*.*)|*.*"
                BrowseFileDiag.InitialDirectory = GuessBrowsingFolder(ExecutableFile.Text, PrtmetParamCopy.ExecutableFile)
                BrowseFileDiag.Title = "Choose a PRTMET Executable File"

                If BrowseFileDiag.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ExecutableFile.Text = BrowseFileDiag.FileName
                End If
            ElseIf sender.Equals(BrowsePmt) Then
                BrowseFileDiag.Filter = "PRTMET Param (*.pmt)|*.pmt|All (*.*)|*.*"
                BrowseFileDiag.InitialDirectory = GuessBrowsingFolder(ParameterFile.Text, PrtmetParamCopy.ParameterFile)
                BrowseFileDiag.Title = "Choose a PRTMET Parameter File"

                If BrowseFileDiag.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ParameterFile.Text = BrowseFileDiag.FileName
                End If
            ElseIf sender.Equals(BrowseLst) Then
                BrowseFileDiag.Filter = "PRTMET List (*.lst)|*.lst|All (*.*)|*.*"
                BrowseFileDiag.InitialDirectory = GuessBrowsingFolder(PrtmetListFile.Text)
                BrowseFileDiag.Title = "Choose a PRTMET List Output File"

                If BrowseFileDiag.ShowDialog = Windows.Forms.DialogResult.OK Then
                    PrtmetListFile.Text = BrowseFileDiag.FileName
                End If
            End If
        End If


    End Sub
    ''' <summary>
    ''' Shows the sub-form modally and disposes it once closed, so each menu click builds a fresh
    ''' form.
    ''' </summary>
    Private Sub ShowForm(ByVal PRTMETForm As Form)
        PRTMETForm.ShowDialog()
        PRTMETForm.Dispose()
    End Sub
    Private Sub SequentialToolStripMenuItem_Click(ByVal sender As System.Object, _
                                                 ByVal e As System.EventArgs) _
                                                  Handles SequentialToolStripMenuItem.Click
        Dim SeqEntry As Boolean = True
        ' Differs from the Processing Options entry only in passing SeqEntry as True. Both hand
        ' the form PrtmetParamCopy twice, through the constructor and through GetParametersFrom.
        Dim frmPRTMETprocForm As frmPRTMETProc = New frmPRTMETProc(PrtmetParamCopy, SeqEntry)

        frmPRTMETprocForm.GetParametersFrom(PrtmetParamCopy)
        ShowForm(frmPRTMETprocForm)
        ' Under Mono the last step's closing leaves this form disabled.
        Me.Enabled = True
    End Sub
    Private Sub ProcessingOptionsToolStripMenuItem_Click(ByVal sender As System.Object, _
                                                 ByVal e As System.EventArgs) _
                                                  Handles ProcessingOptionsToolStripMenuItem.Click
        Dim SeqEntry As Boolean = False
        Dim frmPRTMETprocForm As frmPRTMETProc = New frmPRTMETProc(PrtmetParamCopy, SeqEntry)

        frmPRTMETprocForm.GetParametersFrom(PrtmetParamCopy)
        ShowForm(frmPRTMETprocForm)
    End Sub
    Private Sub OutputFileOptionsToolStripMenuItem_Click(ByVal sender As System.Object, _
                                                 ByVal e As System.EventArgs) _
                                                  Handles OutputFileOptionsToolStripMenuItem.Click
        Dim SeqEntry As Boolean = False
        ' Passes Nothing as the first constructor argument and SeqEntry as False.
        Dim frmPRTMETOutputInfoForm As frmPRTMETOutputInfo = New frmPRTMETOutputInfo(Nothing, PrtmetParamCopy, SeqEntry)

        frmPRTMETOutputInfoForm.GetParametersFrom(PrtmetParamCopy)
        ShowForm(frmPRTMETOutputInfoForm)
    End Sub

    Private Sub AboutPRTMETMenuItem_Click(ByVal sender As System.Object, _
                                            ByVal e As System.EventArgs) _
                                             Handles AboutPRTMETMenuItem.Click
        AboutForm.ShowDialog()
    End Sub
    Private Sub PRTMETManualToolStripMenuItem_Click(ByVal sender As System.Object, _
                                                ByVal e As System.EventArgs) _
                                                 Handles PRTMETManualToolStripMenuItem.Click
        ' The help file is looked for under HELP FILES in the application folder; if it is
        ' missing, only a message is shown.
        Dim HelpFileName As String = My.Application.Info.DirectoryPath & "\HELP FILES\PRTMETHelp.chm"
        If File.Exists(HelpFileName) Then
            Help.ShowHelp(Me, HelpFileName)
        Else
            MsgBox("Help file " & HelpFileName & " can not be found", MsgBoxStyle.Exclamation)
        End If


    End Sub
    ''' <summary>
    ''' Shared by View and Edit. The late-bound sender.Name picks the program: LIST.COM from the
    ''' application folder for View, the configured TextEditor for Edit. The chosen file is passed
    ''' as the only argument, in its short path form.
    ''' </summary>
    Private Sub EditViewFileToolStripMenuItem_Click(ByVal sender As System.Object, _
                                               ByVal e As System.EventArgs) _
                                               Handles ViewFileToolStripMenuItem.Click, EditFileToolStripMenuItem.Click
        Dim BrowseFileDiag As New OpenFileDialog
        Dim TextEditorDiag As New OpenFileDialog
        Dim TextEditorProcess As New Process
        Dim Rep As MsgBoxResult

        BrowseFileDiag.FilterIndex = 1

        BrowseFileDiag.Filter = "List (*.lst)|*.lst|Input (*.inp)|*.inp|Data (*.dat)|*.dat|All (*.*)|*.*"

        BrowseFileDiag.InitialDirectory = GuessBrowsingFolder(CurrentDirectory.Text)
        BrowseFileDiag.Title = "Choose a file to view or edit"
        If BrowseFileDiag.ShowDialog = Windows.Forms.DialogResult.OK Then
            If (sender.Name = "ViewFileToolStripMenuItem") Then
                TextEditorProcess.StartInfo.FileName = My.Application.Info.DirectoryPath & "\LIST.COM"
            Else
                TextEditorProcess.StartInfo.FileName = PrtmetParamCopy.TextEditor
            End If
            TextEditorProcess.StartInfo.Arguments = Utils.GetShortPathName(BrowseFileDiag.FileName, Utils.DirectoryPathLength.WindowsXP)
            If File.Exists(TextEditorProcess.StartInfo.FileName) Then
                TextEditorProcess.Start()
            Else
                ' When the program is missing, the user may pick another one. It is stored as
                ' PrtmetParamCopy.TextEditor, so later Edit calls use it, and it is launched now
                ' for either View or Edit.
                Rep = MsgBox("Can not found the text viewer/editor, would you like to give another location", MsgBoxStyle.YesNo)
                If Rep = MsgBoxResult.Yes Then
                    TextEditorDiag.FilterIndex = 1
                    TextEditorDiag.Filter = "All (*.*)|*.*"
                    TextEditorDiag.InitialDirectory = GuessBrowsingFolder(CurrentDirectory.Text)

                    If TextEditorDiag.ShowDialog = Windows.Forms.DialogResult.OK Then
                        TextEditorProcess.StartInfo.FileName = TextEditorDiag.FileName
                        PrtmetParamCopy.TextEditor = TextEditorDiag.FileName
                        TextEditorProcess.Start()
                    End If
                End If
            End If
        End If

    End Sub

    Private Sub ViewMapsCALVIEWToolStripMenuItem_Click(ByVal sender As System.Object, _
                                              ByVal e As System.EventArgs) _
                                              Handles ViewMapsCALVIEWToolStripMenuItem.Click

        ' CALVIEW is looked for beside the application folder; for example, C:\PROG\PRTMET gives
        ' C:\PROG\Calview\. Its config gets the current working folder before launch.
        Dim CALVIEWDir As String = System.IO.Directory.GetParent(My.Application.Info.DirectoryPath).FullName & "\Calview\"

        Dim TextEditorProcess As New Process
        If Not Directory.Exists(CALVIEWDir) Then
            MsgBox("Unable to find folder " & CALVIEWDir, MsgBoxStyle.OkOnly)
        Else
            ' Errors from writing CALVIEW.CFG or starting CALVIEW are shown as a message instead
            ' of escaping the handler.
            Try

                Dim CalViewCfg As New ConfigFileInfo(CALVIEWDir & "CALVIEW.CFG")
                ' The folder is derived from the working-folder box by GuessBrowsingFolder, so a
                ' file path typed there gives its parent folder.
                CalViewCfg.WorkDir = GuessBrowsingFolder(CurrentDirectory.Text)
                CalViewCfg.Update()
                TextEditorProcess.StartInfo.FileName = CALVIEWDir & "CALVIEW.EXE"

                If File.Exists(TextEditorProcess.StartInfo.FileName) Then
                    TextEditorProcess.Start()
                Else
                    MsgBox("Unable to find" & TextEditorProcess.StartInfo.FileName & "file", MsgBoxStyle.Exclamation)

                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly)
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Saves to the current control file, or asks for a name when the file is still Untitled or
    ''' SaveAs is set. A first save suggests prtmet.inp and offers only .inp; Save As also offers
    ''' All files. On a first save, a cancelled dialog leaves PrtmetControlFile as Untitled. Callers
    ''' check that, because ParamsEdited is cleared on every path.
    ''' </summary>
    Private Sub SavePRTMETControlFile(Optional ByVal SaveAs As Boolean = False)
        If PrtmetParamCopy.PrtmetControlFile = "Untitled" Or SaveAs Then
            Dim SaveDiag As New SaveFileDialog
            SaveDiag.FilterIndex = 1
            SaveDiag.RestoreDirectory = True
            SaveDiag.InitialDirectory = GuessBrowsingFolder(PrtmetParamCopy.WorkingDirectory)
            If SaveAs Then
                SaveDiag.Filter = "PRTMET Input (*.inp)|*.inp|All (*.*)|*.*"
                SaveDiag.Title = "Save PRTMET Input file As"
            Else
                SaveDiag.FileName = "prtmet.inp"
                SaveDiag.Filter = "PRTMET Input (*.inp)|*.inp"
                SaveDiag.Title = "Choose a PRTMET Input File Name"
            End If
            If SaveDiag.ShowDialog = Windows.Forms.DialogResult.OK Then

                PrtmetParamCopy.Save(SaveDiag.FileName)
                ' The title takes the chosen base name plus .inp, so C:\runs\case1.inp gives
                ' "case1.inp - PRTMET".
                Me.Text = Path.GetFileNameWithoutExtension(SaveDiag.FileName) & ".inp" & " - " & "PRTMET"
                PrtmetParamCopy.PrtmetControlFile = SaveDiag.FileName
            End If
        Else
            PrtmetParamCopy.Save(PrtmetParamCopy.PrtmetControlFile)

        End If
        PrtmetParamCopy.ParamsEdited = False
    End Sub
    ''' <summary>
    ''' FormChanged is called for its effect on ParamsEdited. Yes saves first and resets only after
    ''' both the save and the CALPRO.CFG update succeed; invalid parameters leave everything as it
    ''' was. No discards the edits and resets. A reset means Initialise from ConfigFileCopy followed
    ''' by refilling the controls.
    ''' </summary>
    Private Sub MenuNewFile_Click(ByVal sender As System.Object, _
                                                    ByVal e As System.EventArgs) Handles MenuNewFile.Click
        Dim Rep As MsgBoxResult
        Dim FormChangedVar As Boolean
        FormChangedVar = FormChanged()
        If PrtmetParamCopy.ParamsEdited Then
            Rep = MsgBox("The parameters in the " & PrtmetParamCopy.PrtmetControlFile & " control file have been changed, do you want to save it?", _
                    MsgBoxStyle.YesNoCancel, "Save control file")
            If Rep = MsgBoxResult.Yes Then
                If ParametersCorrect() Then
                    CopyParametersTo(PrtmetParamCopy)
                    SavePRTMETControlFile()
                    ' Untitled after saving means the name dialog was cancelled, so the reset is
                    ' abandoned and the unsaved values stay.
                    If PrtmetParamCopy.PrtmetControlFile = "Untitled" Then
                        Exit Sub
                    End If

                    ' A failed CALPRO.CFG update also keeps the current parameters in place.
                    If Not PrtmetParamCopy.UpdateCALPROConfig() Then
                        Exit Sub
                    End If
                    PrtmetParamCopy.Initialise(ConfigFileCopy)
                    MenuMain.Items(1).Enabled = False
                    MenuMain.Items(2).Enabled = False
                    GetParametersFrom(PrtmetParamCopy)
                End If
            ElseIf Rep = MsgBoxResult.Cancel Then
                Exit Sub
            ElseIf Rep = MsgBoxResult.No Then

                PrtmetParamCopy.Initialise(ConfigFileCopy)
                MenuMain.Items(1).Enabled = False
                MenuMain.Items(2).Enabled = False

                GetParametersFrom(PrtmetParamCopy)
            End If
        Else
            PrtmetParamCopy.Initialise(ConfigFileCopy)

            GetParametersFrom(PrtmetParamCopy)
        End If
    End Sub

    Private Sub MenuSaveFile_Click(ByVal sender As System.Object, _
                                                    ByVal e As System.EventArgs) Handles MenuSaveFile.Click
        ' Nothing is copied or saved unless every check passes. SaveAs False asks for a name only
        ' when the control file is Untitled.
        If ParametersCorrect() Then
            CopyParametersTo(PrtmetParamCopy)
            SavePRTMETControlFile(False)
        End If
    End Sub
    Private Sub MenuSaveAsFile_Click(ByVal sender As System.Object, _
                                                    ByVal e As System.EventArgs) Handles MenuSaveAsFile.Click
        ' Save As always shows the dialog, even when the control file already has a name.
        If ParametersCorrect() Then
            CopyParametersTo(PrtmetParamCopy)
            SavePRTMETControlFile(True)
        End If
    End Sub
    Private Sub MenuExitFile_Click(ByVal sender As System.Object, _
                                                    ByVal e As System.EventArgs) Handles MenuExitFile.Click
        ' Closing goes through frmMainPRTMET_FormClosing, which may cancel it.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel keeps the window open. On Yes, invalid parameters also cancel the close; otherwise the
    ''' control file is saved, as New and Open do, also when only a dialog changed it. The CALPRO.CFG
    ''' entries for executable, parameter file and working folder are written before the control
    ''' file is saved. When IsWriteOk is False, only a message is shown.
    ''' </summary>
    Private Sub frmMainPRTMET_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim SaveDiag As New SaveFileDialog
        ' The result is not used; the call sets ParamsEdited when the controls differ from the
        ' stored values.
        FormChanged()
        If PrtmetParamCopy.ParamsEdited Then
            Dim Rep As MsgBoxResult = MsgBox("Do you want to save the changes before exiting?", MsgBoxStyle.YesNoCancel)
            If Rep = MsgBoxResult.Yes Then

                If ParametersCorrect() Then

                    CopyParametersTo(PrtmetParamCopy)
                    ConfigFileCopy.WorkDir = PrtmetParamCopy.WorkingDirectory
                    ConfigFileCopy.Replace("PRTMET_EXE", PrtmetParamCopy.ExecutableFile)
                    ConfigFileCopy.Replace("PRTMET_PARAM", PrtmetParamCopy.ParameterFile)
                    ConfigFileCopy.Update()
                    If Not ConfigFileCopy.IsWriteOk Then
                        MsgBox(ConfigFileCopy.ErrorMessage, MsgBoxStyle.Exclamation)
                    End If

                    SavePRTMETControlFile()
                    ' A first save whose dialog was cancelled leaves the name Untitled, so the
                    ' window stays open and the changes are kept.
                    If PrtmetParamCopy.PrtmetControlFile = "Untitled" Then e.Cancel = True


                Else
                    e.Cancel = True
                End If
            ElseIf Rep = MsgBoxResult.Cancel Then
                e.Cancel = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' Invalid parameters, a cancelled name dialog or a failed config update stop before any file
    ''' is opened. Menu items 1 and 2 are then disabled whatever the open dialog returns. They come
    ''' back when GetParametersFrom loads a met file name that MetInputFile_TextChanged reads
    ''' successfully.
    ''' </summary>
    Private Sub MenuOpenFile_Click(ByVal sender As System.Object, _
                                                    ByVal e As System.EventArgs) Handles MenuOpenFile.Click
        Dim OpenDiag As New OpenFileDialog
        Dim Rep As MsgBoxResult

        FormChanged()
        If PrtmetParamCopy.ParamsEdited Then
            Rep = MsgBox("The parameters in the " & PrtmetParamCopy.PrtmetControlFile & " control file have been changed, do you want to save it?", _
            MsgBoxStyle.YesNoCancel, "Save control file")
            If Rep = MsgBoxResult.Yes Then
                If Not ParametersCorrect() Then
                    Exit Sub
                End If
                CopyParametersTo(PrtmetParamCopy)
                SavePRTMETControlFile()
                If PrtmetParamCopy.PrtmetControlFile = "Untitled" Then
                    Exit Sub
                End If
                If Not PrtmetParamCopy.UpdateCALPROConfig() Then
                    Exit Sub
                End If

            End If
        End If
        MenuMain.Items(1).Enabled = False
        MenuMain.Items(2).Enabled = False
        OpenDiag.FilterIndex = 1
        OpenDiag.RestoreDirectory = True
        OpenDiag.Filter = "PRTMET Input (*.inp)|*.inp|All (*.*)|*.*"

        OpenDiag.InitialDirectory = GuessBrowsingFolder(CurrentDirectory.Text)
        OpenDiag.Title = "Choose a PRTMET Input File Name"
        If OpenDiag.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Initialise resets PrtmetParamCopy to the CALPRO.CFG defaults before Read fills it,
            ' and a failed Read still refreshes the controls with those defaults. On success the
            ' working directory becomes the control file's folder, so C:\runs\case1.inp gives
            ' C:\runs.
            PrtmetParamCopy.Initialise(ConfigFileCopy)
            If PrtmetParamCopy.Read(OpenDiag.FileName) Then
                PrtmetParamCopy.ParamsEdited = True
                PrtmetParamCopy.PrtmetControlFile = OpenDiag.FileName
                PrtmetParamCopy.WorkingDirectory = Path.GetDirectoryName(PrtmetParamCopy.PrtmetControlFile)
            End If
            GetParametersFrom(PrtmetParamCopy)
        End If

    End Sub


    ''' <summary>
    ''' After validation and copying, this warns when the list file exists, either as given or
    ''' relative to the working folder. It then saves the control file; on a first save, cancelling
    ''' the name dialog ends the run. Finally it writes run_prtmet.bat into the working folder and
    ''' starts it.
    ''' </summary>
    Private Sub RunPRTMETToolStripMenuItem_Click(ByVal sender As System.Object, _
                                              ByVal e As System.EventArgs) _
                                              Handles RunPRTMETToolStripMenuItem.Click
        Dim BatWindowName As String = "run_prtmet.bat"
        Dim BatConstantPart As String

        Dim BatBuilder As String
        Dim BatProcess As New Process
        If ParametersCorrect() Then
            CopyParametersTo(PrtmetParamCopy)
            If File.Exists(PrtmetParamCopy.ListOutputFile) Or File.Exists(PrtmetParamCopy.WorkingDirectory & "\" & PrtmetParamCopy.ListOutputFile) Then
                Dim Rep As MsgBoxResult
                Rep = MsgBox("The List output file " & PrtmetListFile.Text & " already exists, " & _
                        "do you want to overwrite it?", MsgBoxStyle.YesNo)

                If Rep = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
            SavePRTMETControlFile()
            If PrtmetParamCopy.PrtmetControlFile = "Untitled" Then
                Exit Sub
            End If

            ' The working folder gets a trailing backslash so the batch name can be appended:
            ' C:\RUNS becomes C:\RUNS\, and the batch is written to C:\RUNS\run_prtmet.bat.
            If Strings.Right(PrtmetParamCopy.WorkingDirectory, 1) <> "\" Then
                BatConstantPart = Utils.GetShortPathName(PrtmetParamCopy.WorkingDirectory, Utils.DirectoryPathLength.WindowsXP) & "\"
            Else
                BatConstantPart = Utils.GetShortPathName(PrtmetParamCopy.WorkingDirectory, Utils.DirectoryPathLength.WindowsXP)
            End If
            ' The batch first switches drive using the folder's two leading characters (C: here),
            ' then changes into the folder and runs the executable with the control file. It ends
            ' with pause so the console window stays open.
            BatBuilder = Strings.Left(BatConstantPart, 2) & vbCrLf
            BatBuilder = BatBuilder & "cd " & Chr(34) & BatConstantPart & Chr(34) & vbCrLf
            BatBuilder = BatBuilder & Chr(34) & Utils.GetShortPathName(PrtmetParamCopy.ExecutableFile, Utils.DirectoryPathLength.WindowsXP) & Chr(34) & " "
            ' The control file goes with its short path, so it is found wherever it was saved; the
            ' cd line above sets the folder the run works in.
            BatBuilder = BatBuilder & Utils.GetShortPathName(PrtmetParamCopy.PrtmetControlFile, Utils.DirectoryPathLength.WindowsXP) & vbCrLf
            BatBuilder = BatBuilder & "pause"
            ' Failures writing or starting the batch file are reported as a message.
            Try
                File.WriteAllText(BatConstantPart & BatWindowName, BatBuilder)

                BatProcess.StartInfo.FileName = BatConstantPart & BatWindowName
                If File.Exists(BatProcess.StartInfo.FileName) Then
                    BatProcess.Start()
                Else
                    MsgBox("Unable to find" & BatProcess.StartInfo.FileName & "file", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly)
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Runs on every keystroke as well as on programmatic changes. Only text naming an existing
    ''' folder is written, so a partial path such as C:\ru reaches CALPRO.CFG only if that folder
    ''' exists.
    ''' </summary>
    Private Sub CurrentDirectory_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CurrentDirectory.TextChanged
        If Directory.Exists(CurrentDirectory.Text) Then
            ConfigFileCopy.WorkDir = CurrentDirectory.Text
            ConfigFileCopy.Update()
        End If
    End Sub


End Class
