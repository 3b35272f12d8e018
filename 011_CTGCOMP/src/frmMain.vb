' Collects the paths and options for one run of a data-compression executable, checks them, writes
' them as a fixed-layout text control file and launches the run through a generated batch file.
' Initialize fills the boxes from a shared settings object loaded from CALPRO.CFG, and the folder
' box's TextChanged handler keeps the output boxes, WorkingDirectory and that settings file in
' step with the chosen folder. ParametersCorrect must pass before any save or run, and a control
' file must be saved before running, since the batch file passes its path. ControlFile and
' ParamsEdited together decide when a save dialog or a save prompt appears on New, Open and
' closing.
Imports System.IO
Public Class frmMain
    ''' <summary>
    ''' Settings object built from CALPRO.CFG in the application folder; Initialize reads WorkDir
    ''' and the _EXE and _PARAM entries from it, and UpdateCALPROConfig, the closing handler and the
    ''' folder handler write them back.
    ''' </summary>
    Private ConfigFileCopy As ConfigFileInfo = New ConfigFileInfo(My.Application.Info.DirectoryPath & "\CALPRO.CFG")
    ''' <summary>
    ''' Folder used as the fallback start folder for dialogs, as the base for relative input file
    ''' names and as the place the batch file is written. The folder handler, the folder browser and
    ''' a successful Open set it; until then it is Nothing.
    ''' </summary>
    Private WorkingDirectory As String
    ''' <summary>
    ''' Full path of the current control file, or "Untitled" when none has been saved or opened,
    ''' which makes SaveControlFile ask for a name.
    ''' </summary>
    Private ControlFile As String
    ''' <summary>
    ''' Read sets this True and a completed SaveControlFile clears it; New, Open and closing ask to
    ''' save while it is True.
    ''' </summary>
    Private ParamsEdited As Boolean

    ''' <summary>
    ''' InitializeComponent has to run before Initialize, because Initialize writes into the
    ''' designer's controls and their TextChanged handler.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Initialize(ConfigFileCopy)

    End Sub

    ''' <summary>
    ''' Resets every box to defaults. Each path takes the first candidate that works: the config
    ''' entry, then a file beside the application, then blank, which ParametersCorrect later
    ''' rejects. Setting CurrentDirectory.Text raises TextChanged, so when the folder exists the
    ''' folder handler also runs here and sets WorkingDirectory.
    ''' </summary>
    Private Sub Initialize(ByVal ConfigFile As ConfigFileInfo)
        Dim PWD As String
        PWD = My.Application.Info.DirectoryPath


        ' Marks the form as unsaved, so the next save opens a file dialog.
        ControlFile = "Untitled"
        Me.Text = ControlFile & " -" & Utils.AppName()
        Label1.Text = Utils.AppName() & " General Information"
        AboutMenuItem.Text = "About " & Utils.AppName()
        HelpManualToolStripMenuItem.Text = Utils.AppName() & " Help"

        ' A non-empty WorkDir from the config wins; otherwise the application's own folder is
        ' used.
        If ConfigFile.WorkDir <> "" Then
            CurrentDirectory.Text = ConfigFile.WorkDir
        Else
            CurrentDirectory.Text = PWD
        End If

        ' Drops one trailing backslash so later joins with "\" do not double it; "c:\work\"
        ' becomes "c:\work".
        If Microsoft.VisualBasic.Right(Trim(CurrentDirectory.Text), 1) = "\" Then
            CurrentDirectory.Text = Microsoft.VisualBasic.Left(Trim(CurrentDirectory.Text), Len(CurrentDirectory.Text) - 1)
        End If

        ' Set the executable file name
        If File.Exists(ConfigFile.Find(Utils.AppName() & "_EXE")) Then
            ' The config entry is used only if the file it names exists. Otherwise the AppName
            ' executable beside the application is used if present, else the box is left blank.
            ExecutableFile.Text = ConfigFile.Find(Utils.AppName() & "_EXE")
        ElseIf File.Exists(PWD & "\" & Utils.AppName() & ".exe") Then
            ExecutableFile.Text = PWD & "\" & Utils.AppName() & ".exe"
        Else
            ExecutableFile.Text = ""
        End If

        ' Same fallback order for the parameter file, with params.cmp in the application folder as
        ' the second choice.
        If File.Exists(ConfigFile.Find(Utils.AppName() & "_PARAM")) Then
            ParameterFile.Text = ConfigFile.Find(Utils.AppName() & "_PARAM")
        ElseIf File.Exists(PWD & "\" & "params.cmp") Then
            ParameterFile.Text = PWD & "\" & "params.cmp"
        Else
            ParameterFile.Text = ""
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Set data file output name
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If CurrentDirectory.Text <> "" Then
            'If a working directory has been set, use it to initialize the data file
            ListOutputFile.Text = CurrentDirectory.Text & "\" & Utils.AppName() & ".lst"
        Else
            ' Used only when the folder box ended up empty, for example a WorkDir of just "\"
            ' trimmed to nothing.
            ListOutputFile.Text = PWD & "\" & Utils.AppName() & ".lst"
        End If

        ' Bare name only; the folder handler prefixes it with the folder when the folder box
        ' changes to an existing directory.
        DataOutputFileBox.Text = "ctgout.dat"
        ' No checked means lower case: Save writes LCFILES = T from the No button's state.
        ConvertToUpperCaseButtonYes.Checked = False
        ConvertToUpperCaseButtonNo.Checked = True

        ' Lowercasing a folder box that had capitals raises TextChanged again, so the output boxes
        ' can be moved into the folder once more before they are lowercased below.
        CurrentDirectory.Text = CurrentDirectory.Text.ToLower
        ExecutableFile.Text = ExecutableFile.Text.ToLower
        ParameterFile.Text = ParameterFile.Text.ToLower
        ListOutputFile.Text = ListOutputFile.Text.ToLower
        DataOutputFileBox.Text = DataOutputFileBox.Text.ToLower

    End Sub

    ''' <summary>
    ''' Picks a start folder for a file dialog. That is the text itself if it is a directory, else
    ''' its parent folder if that exists, else WorkingDirectory, the last existing folder shown in
    ''' the working directory box or the opened control file's folder. For example, "c:\work\ctgcomp.exe"
    ''' gives "c:\work".
    ''' </summary>
    Public Function GuessBrowsingFolder(ByVal FileName As String) As String

        ' Try to guess the folder from which the browsing should start
        FileName = Trim(FileName)

        ' Empty or blank text gives WorkingDirectory, which may still be Nothing.
        If Len(FileName) = 0 Then Return (WorkingDirectory)

        ' Appending "\" makes the test accept the text only as a folder; GetFullPath keeps the
        ' trailing separator, so "c:\work" gives "c:\work\".
        If Directory.Exists(FileName & "\") Then
            Return (Path.GetFullPath(FileName & "\"))
        ElseIf Directory.Exists(Path.GetDirectoryName(FileName)) Then
            ' The text names a file or a missing child of an existing folder, so its parent is
            ' used.
            Return (Path.GetDirectoryName(FileName))
        Else
            Return (WorkingDirectory)
        End If
    End Function

    ''' <summary>
    ''' Same guess as the single-argument form, with the folder of a path taken from the config file
    ''' tried before WorkingDirectory. With Info "x:\gone\a.exe", x:\gone missing and
    ''' "c:\tools\a.exe" from the config, the result is "c:\tools".
    ''' </summary>
    Public Function GuessBrowsingFolder(ByVal Info As String, ByVal FileNameFromConfigFile As String) As String

        ' Try to guess the folder from which the browsing should start
        Info = Trim(Info)

        If Len(Info) = 0 Then Return (WorkingDirectory)

        If Directory.Exists(Info & "\") Then
            Return (Path.GetFullPath(Info & "\"))
        ElseIf Directory.Exists(Path.GetDirectoryName(Info)) Then
            Return (Path.GetDirectoryName(Info))
        ElseIf Directory.Exists(Path.GetDirectoryName(FileNameFromConfigFile)) Then
            Return (Path.GetDirectoryName(FileNameFromConfigFile))
        Else
            Return (WorkingDirectory)
        End If
    End Function
    ''' <summary>
    ''' Checks the fields in a fixed order and stops at the first failure with a message box. The
    ''' working folder comes first because creating it updates WorkingDirectory, which the
    ''' input-file check further down uses to resolve relative names.
    ''' </summary>
    Private Function ParametersCorrect() As Boolean
        'Verify if the working directory exists, or try to create it
        Dim Answer As MsgBoxResult
        Dim NewDir As DirectoryInfo

        If Len(Trim(CurrentDirectory.Text)) = 0 Then
            MsgBox("Please specify a current working directory ", vbExclamation)
            Return (False)
        End If

        If Not Directory.Exists(CurrentDirectory.Text) Then

            Answer = MsgBox("The current working directory " & CurrentDirectory.Text & " does not exist, would you like to create it?", vbYesNo)

            If Answer = vbYes Then
                ' The result is checked both for Nothing and for Exists before it is trusted as
                ' created.
                NewDir = Utils.CreateFolder(CurrentDirectory.Text)

                If NewDir Is Nothing OrElse Not NewDir.Exists Then
                    MsgBox("Unable to create specified directory, the name must be invalid" & CurrentDirectory.Text & "please specify a valid directory name", vbExclamation)
                    Return (False)
                Else
                    ' The handler moves the output boxes into the new folder and writes it to the config
                    ' file; it is called here too, since the same text raises no TextChanged.
                    CurrentDirectory.Text = NewDir.FullName
                    ' Runs the handler directly so WorkingDirectory and the output boxes follow
                    ' the new folder even when the text did not change.
                    CurrentDirectory_TextChanged(CurrentDirectory, EventArgs.Empty)
                End If
            Else
                ' Declining to create the folder fails validation without a message.
                Return (False)
            End If
        End If

        'Verify if an Executable file has been specified
        If Len(Trim(ExecutableFile.Text)) = 0 Then
            MsgBox("Please specify a " & Utils.AppName() & " executable file ", vbExclamation)
            Return (False)
        End If

        ' The executable must exist as typed; no relative lookup is tried for it.
        If Not File.Exists(ExecutableFile.Text) Then
            MsgBox("The " & Utils.AppName() & " executable file " & ExecutableFile.Text & " can not be found", vbExclamation)
            Return (False)
        End If
        'Verify if a Parameter file has been specified
        If Len(Trim(ParameterFile.Text)) = 0 Then
            MsgBox("Please specify a " & Utils.AppName() & " parameter file ", vbExclamation)
            Return (False)
        End If

        If Not File.Exists(ParameterFile.Text) Then
            MsgBox("The " & Utils.AppName() & " parameter file " & ParameterFile.Text & " can not be found", vbExclamation)
            Return (False)
        End If

        ' The list file only has to be named; whether it already exists is asked about when
        ' running.
        If Len(Trim(ListOutputFile.Text)) = 0 Then
            MsgBox("Please specify a " & Utils.AppName() & " list file ", vbExclamation)
            Return (False)
        End If

        ' The input file passes if any of three checks finds it: the text as given, the text
        ' joined to WorkingDirectory, or that join expanded by Utils.GetLongPathName. "ctg.dat"
        ' with WorkingDirectory "c:\work" passes when c:\work\ctg.dat exists.
        If Not File.Exists(DataInputFileBox.Text) And Not IsFileWithRelPathExist(DataInputFileBox.Text) And Not File.Exists(Utils.GetLongPathName(WorkingDirectory & "\" & DataInputFileBox.Text, Utils.DirectoryPathLength.WindowsXP)) Then
            MsgBox("Please specify an existing data file to compress", vbExclamation)
            Return (False)
        End If

        ' The output data name only has to be non-empty.
        If Len(Trim(DataOutputFileBox.Text)) = 0 Then
            MsgBox("Please specify a " & Utils.AppName() & " data output file ", vbExclamation)
            Return (False)
        End If


        Return (True) 'All the control group #1 data are correctly filled

    End Function
    ''' <summary>
    ''' Without WorkDir the name is joined to WorkingDirectory with "\"; with WorkDir it is appended
    ''' directly, so WorkDir must end in "\", as in "c:\work\" &amp; "a.dat".
    ''' </summary>
    Public Function IsFileWithRelPathExist(ByVal FileName As String, Optional ByVal WorkDir As String = "") As Boolean
        ' Determine if file exists (with relative path) after changing to the Cur. Dir.

        If WorkDir = "" Then ' assume that workdir is not to be changed.
            Return (File.Exists(WorkingDirectory & "\" & FileName))
        Else
            Return (File.Exists(WorkDir & FileName))
        End If

    End Function
    ''' <summary>
    ''' One handler serves all four browse buttons; the sender decides which dialog opens and which
    ''' box receives the result.
    ''' </summary>
    Private Sub Browse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BrowseExe.Click, BrowsePmt.Click, BrowseInp.Click, BrowseFolder.Click
        'Used to search for files
        Dim FileSearch As New OpenFileDialog
        Dim DirectorySearch As New FolderBrowserDialog

        If sender.Equals(BrowseFolder) Then
            'Opens Directory Browse window for locating current working directory
            DirectorySearch.RootFolder = System.Environment.SpecialFolder.MyComputer
            'A Value must set a SelectedPath, else an exception is thrown when it tries to browse to a path that doesn't generally exist
            If Directory.Exists(CurrentDirectory.Text) Then
                DirectorySearch.SelectedPath = CurrentDirectory.Text
            Else
                ' Falls back to WorkingDirectory when the box holds no existing folder.
                DirectorySearch.SelectedPath = WorkingDirectory
            End If
            DirectorySearch.Description = "Select a Current Working Directory:"

            If DirectorySearch.ShowDialog = DialogResult.OK Then
                ' Setting the box raises TextChanged, whose handler moves the output boxes and
                ' writes the folder to the config.
                CurrentDirectory.Text = DirectorySearch.SelectedPath

                WorkingDirectory = DirectorySearch.SelectedPath      'Gets search Folder Name

            End If

        Else                     'Opens File Browse window
            FileSearch.FilterIndex = 1
            ' The dialog puts back the process's current directory when it closes.
            FileSearch.RestoreDirectory = True

            If sender.Equals(BrowseExe) Then
                FileSearch.Filter = Utils.AppName() & " Executable (*.exe)|*.exe|" & "All (*.*)|*.*"
                ' The dialog starts in the folder guessed from the current executable path.
                FileSearch.InitialDirectory = GuessBrowsingFolder(ExecutableFile.Text)
                FileSearch.Title = "Choose a " & Utils.AppName() & " Executable File"

                If FileSearch.ShowDialog() = DialogResult.OK Then
                    ExecutableFile.Text = FileSearch.FileName 'Return file path and name
                End If

            ElseIf sender.Equals(BrowsePmt) Then
                FileSearch.Filter = Utils.AppName() & " Param (*.cmp)|*.cmp|" & "All (*.*)|*.*"
                FileSearch.InitialDirectory = GuessBrowsingFolder(ParameterFile.Text)
                FileSearch.Title = "Choose a " & Utils.AppName() & " Parameter File"

                If FileSearch.ShowDialog() = DialogResult.OK Then
                    ParameterFile.Text = FileSearch.FileName 'Return file path and name
                End If

            ElseIf sender.Equals(BrowseInp) Then
                FileSearch.Filter = Utils.AppName() & " Input (*.dat)|*.dat|" & "All (*.*)|*.*"
                FileSearch.InitialDirectory = GuessBrowsingFolder(DataOutputFileBox.Text)
                FileSearch.Title = "Choose a data File"

                If FileSearch.ShowDialog = DialogResult.OK Then
                    ' The full chosen path goes into the input box, so ParametersCorrect accepts
                    ' it by its first File.Exists test.
                    DataInputFileBox.Text = FileSearch.FileName 'Return file path and name
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the form modally and disposes it once it closes.
    ''' </summary>
    Private Sub ShowForm(ByVal AppForm As System.Windows.Forms.Form)

        AppForm.ShowDialog()

        AppForm.Dispose()

    End Sub
    Private Sub AboutMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutMenuItem.Click
        AboutForm.ShowDialog()
    End Sub

    Private Sub HelpManualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpManualToolStripMenuItem.Click
        ' The help PDF is expected in a "HELP FILES" subfolder of the application folder, named
        ' after AppName.
        Dim HelpFile As String = My.Application.Info.DirectoryPath & "\HELP FILES\" & Utils.AppName() & "Help.pdf"

        ' Checking first gives a message instead of an exception from Process.Start when the file
        ' is missing.
        If File.Exists(HelpFile) Then
            System.Diagnostics.Process.Start(HelpFile)
        Else
            MsgBox("Help file " & HelpFile & " can not be found", vbExclamation)
        End If
    End Sub
    ''' <summary>
    ''' Opens a chosen file in the editor named by ConfigFileCopy.TxtEditor. If that editor is
    ''' missing, the user may pick another executable, which is stored back into TxtEditor for later
    ''' calls.
    ''' </summary>
    Private Sub ViewFileToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ViewFileToolStripMenuItem.Click
        Dim OpenFile As New OpenFileDialog
        Dim ChangeEditor As New OpenFileDialog
        Dim EditFile As New Process

        Dim Answer As MsgBoxResult

        OpenFile.FilterIndex = 1
        OpenFile.Filter = "List (*.lst)|*.lst|" & "Input (*.inp)|*.inp|" & "Data (*.dat)|*.dat|" & "All (*.*)|*.*"
        OpenFile.InitialDirectory = GuessBrowsingFolder(CurrentDirectory.Text)
        OpenFile.Title = "Choose a file to view or edit"

        If OpenFile.ShowDialog = DialogResult.OK Then
            EditFile.StartInfo.FileName = ConfigFileCopy.TxtEditor
            ' The path is quoted so a file name with spaces reaches the editor as one argument.
            EditFile.StartInfo.Arguments = """" & OpenFile.FileName & """"

            If File.Exists(EditFile.StartInfo.FileName) Then
                EditFile.Start()
            Else

                Answer = MsgBox("Can not found " & ConfigFileCopy.TxtEditor & " Would you like to give another location", vbYesNo)
                If Answer = MsgBoxResult.Yes Then
                    ChangeEditor.FilterIndex = 1
                    ChangeEditor.Filter = "Notepad (*.exe)|*.exe|" & "All (*.*)|*.*"
                    ChangeEditor.InitialDirectory = GuessBrowsingFolder(CurrentDirectory.Text)

                    If ChangeEditor.ShowDialog() = DialogResult.OK Then
                        EditFile.StartInfo.FileName = ChangeEditor.FileName
                        ConfigFileCopy.TxtEditor = ChangeEditor.FileName
                        EditFile.Start()
                    End If
                End If

            End If
        End If
    End Sub
    ''' <summary>
    ''' Writes the control file, asking for a name first when the form is untitled or SaveAs is set.
    ''' Returns False when the dialog is cancelled and True after a write; Save reports its own
    ''' write errors by message box.
    ''' </summary>
    Private Function SaveControlFile(Optional ByVal SaveAs As Boolean = False) As Boolean
        If ControlFile = "Untitled" Or SaveAs Then
            Dim SaveFile As New SaveFileDialog

            SaveFile.FilterIndex = 1
            SaveFile.RestoreDirectory = True
            SaveFile.InitialDirectory = GuessBrowsingFolder(WorkingDirectory)

            If SaveAs Then
                SaveFile.Filter = Utils.AppName() & " Input (*.inp)|*.inp|All (*.*)|*.*"
                SaveFile.Title = "Save " & Utils.AppName() & " Input file As"
            Else
                ' A plain save proposes the lowercase AppName with ".inp" and offers only the
                ' *.inp filter.
                SaveFile.FileName = Utils.AppName().ToLower & ".inp"
                SaveFile.Filter = Utils.AppName() & " Input (*.inp)|*.inp"
                SaveFile.Title = "Choose a " & Utils.AppName() & " Input File Name"
            End If


            If SaveFile.ShowDialog = DialogResult.OK Then
                Call Save(SaveFile.FileName)
                ' The title shows the chosen name's base with ".inp" added.
                Text = Path.GetFileNameWithoutExtension(SaveFile.FileName) & ".inp" & " - " & Utils.AppName()
                ControlFile = SaveFile.FileName
            Else
                Return (False)
            End If
        Else
            Save(ControlFile)
        End If
        ' Reached only after a write, so a cancelled dialog leaves the edited flag set.
        ParamsEdited = False

        Return (True)

    End Function
    ''' <summary>
    ''' Builds the whole control file as text and writes it in one step. Each value sits between "!
    ''' NAME =" and "!", and Read passes the names CTGFIL, COMPFIL, COMPLST and LCFILES to AssignVar
    ''' to fill the same boxes again.
    ''' </summary>
    Private Sub Save(ByVal filename As String)
        ' DESCRIPTION:
        ' Writes control information to a file.

        ' #____|_________________________1_________________________2_________________________3
        ' Col1 |____~____|____~____|____~____|____~____|____~____|____~____|____~____|____~__13
        Dim ControlData As String = ""

        Utils.AddLineTo(ControlData, "        -------------------------------------------------------------------------------")
        Utils.AddLineTo(ControlData, " ")
        Utils.AddLineTo(ControlData, "                 CTGCOMP PROCESSOR CONTROL FILE")
        Utils.AddLineTo(ControlData, "                 ------------------------------")
        Utils.AddLineTo(ControlData, " ")
        Utils.AddLineTo(ControlData, "     USGS Composite Theme Grid (CTG) format Land Use and Land Cover")
        Utils.AddLineTo(ControlData, "     (LULC) data files must be compressed prior to use in the CTGPROC")
        Utils.AddLineTo(ControlData, "     utility processor.  Use CTGCOMP to compress the data file.")
        Utils.AddLineTo(ControlData, " ")
        Utils.AddLineTo(ControlData, "-------------------------------------------------------------------------------")
        Utils.AddLineTo(ControlData, " ")
        Utils.AddLineTo(ControlData, "INPUT GROUP: 0 -- Input and Output File Names")
        Utils.AddLineTo(ControlData, "--------------")
        Utils.AddLineTo(ControlData, " ")
        Utils.AddLineTo(ControlData, "     Input and Output files:")
        Utils.AddLineTo(ControlData, "     -----------------------")
        Utils.AddLineTo(ControlData, " ")
        Utils.AddLineTo(ControlData, "     Default Name  Type          File Name")
        Utils.AddLineTo(ControlData, "     ------------  ----          ---------")

        ' The input path is written in the short form Utils.GetShortPathName returns; if that
        ' comes back empty, the trimmed text is written as typed.
        If Utils.GetShortPathName(Trim(DataInputFileBox.Text), Utils.DirectoryPathLength.WindowsXP) <> "" Then
            Utils.AddLineTo(ControlData, "CTG.DAT        input   ! CTGFIL  = " & Utils.GetShortPathName(Trim(DataInputFileBox.Text), Utils.DirectoryPathLength.WindowsXP) & " !")
        Else
            Utils.AddLineTo(ControlData, "CTG.DAT        input   ! CTGFIL  = " & Trim(DataInputFileBox.Text) & " !")
        End If
        Utils.AddLineTo(ControlData, "CTGCOMP.DAT   output   ! COMPFIL  = " & DataOutputFileBox.Text & "  !")
        Utils.AddLineTo(ControlData, "CTGCOMP.DAT   output   ! COMPLST  = " & ListOutputFile.Text & "  !")
        Utils.AddLineTo(ControlData, " ")
        Utils.AddLineTo(ControlData, "     All file names will be converted to lower case if LCFILES = T")
        Utils.AddLineTo(ControlData, "     Otherwise, if LCFILES = F, file names will be converted to UPPER CASE")
        ' LCFILES is T when the No button is checked, so choosing upper case writes F.
        Utils.AddLineTo(ControlData, "     (LCFILES)                  Default: T      ! LCFILES = " & Utils.ConvBool(ConvertToUpperCaseButtonNo.Checked) & " !")
        Utils.AddLineTo(ControlData, "        T = lower case")
        Utils.AddLineTo(ControlData, "        F = UPPER CASE")
        Utils.AddLineTo(ControlData, " ")
        Utils.AddLineTo(ControlData, "NOTE: file/path names can be up to 70 characters in length")
        Utils.AddLineTo(ControlData, " ")
        ' Marks the end of the input group.
        Utils.AddLineTo(ControlData, "        !END! ")
        Utils.AddLineTo(ControlData, " ")
        Utils.AddLineTo(ControlData, "--------------------------------------------------------------------------------")

        Try
            ' WriteAllText replaces an existing file of the same name.
            File.WriteAllText(filename, ControlData)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        'END successful write to file (no error message produced)

    End Sub

    ''' <summary>
    ''' Resets the form to defaults, asking first when there are unsaved edits. Yes resets only if
    ''' validation, the save and the config write all succeed; No resets without saving; Cancel
    ''' leaves everything as it is.
    ''' </summary>
    Private Sub MenuNewFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuNewFile.Click

        If ParamsEdited Then
            Dim Answer As MsgBoxResult
            Answer = MsgBox("The parameters in the " & ControlFile & " control file have been changed, do you want to save it?", vbYesNoCancel, "Save control file")
            If Answer = vbYes Then
                If Me.ParametersCorrect Then
                    If Not SaveControlFile(False) Then Exit Sub
                    If Not Me.UpdateCALPROConfig Then
                        Exit Sub ' problem while writting
                    Else
                        Initialize(ConfigFileCopy)
                    End If
                End If
            ElseIf Answer = vbCancel Then
                Exit Sub
            ElseIf Answer = vbNo Then
                Initialize(ConfigFileCopy)
            End If
        Else
            Initialize(ConfigFileCopy)
        End If
    End Sub

    ''' <summary>
    ''' Copies the working folder, executable and parameter paths into the settings object and
    ''' writes it. Returns False after showing the object's error message, or a generic one when
    ''' that message is empty.
    ''' </summary>
    Public Function UpdateCALPROConfig() As Boolean

        ConfigFileCopy.WorkDir = CurrentDirectory.Text

        ConfigFileCopy.Replace("CTGCOMP_EXE", ExecutableFile.Text)
        ConfigFileCopy.Replace("CTGCOMP_PARAM", ParameterFile.Text)

        ConfigFileCopy.Update()

        If Not ConfigFileCopy.IsWriteOk Then
            If ConfigFileCopy.ErrorMessage <> "" Then
                MsgBox(ConfigFileCopy.ErrorMessage, vbExclamation)
            Else
                MsgBox("Problem while writting the CALPRO config file", vbExclamation)
            End If
            Return False
        Else
            Return True
        End If

    End Function
    Private Sub MenuSaveFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSaveFile.Click
        ' Validation comes first, so an incomplete form is never written.
        If ParametersCorrect() Then
            SaveControlFile(False)
        End If
    End Sub

    Private Sub MenuSaveAsFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSaveAsFile.Click

        If ParametersCorrect() Then
            SaveControlFile(True)
        End If
    End Sub

    Private Sub MenuExitFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuExitFile.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' On Yes, a valid form writes the config and then the control file. Closing is cancelled when
    ''' validation fails, the save dialog is cancelled or the user picks Cancel; a failed config
    ''' write only shows a message.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim Answer As MsgBoxResult
        Dim Save As SaveFileDialog = New SaveFileDialog

        If ParamsEdited Then
            Answer = MsgBox("Do you want to save the changes before exiting?", vbYesNoCancel)

            If Answer = vbYes Then
                    If ParametersCorrect() Then
                        ' Uses WorkingDirectory rather than the folder box as WorkDir.
                        ConfigFileCopy.WorkDir = WorkingDirectory
                        ConfigFileCopy.Replace("CTGCOMP_EXE", ExecutableFile.Text)
                        ConfigFileCopy.Replace("CTGCOMP_PARAM", ParameterFile.Text)
                        ConfigFileCopy.Update()
                        If Not ConfigFileCopy.IsWriteOk Then MsgBox(ConfigFileCopy.ErrorMessage, vbExclamation)
                        If Not SaveControlFile(False) Then e.Cancel = True
                    Else ' the fields are incorrect
                        e.Cancel = True
                    End If


            ElseIf Answer = vbCancel Then
                e.Cancel = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Resets the form and then loads a chosen control file into it. The reset happens before the
    ''' dialog, so cancelling the dialog leaves an untitled default form.
    ''' </summary>
    Private Sub MenuOpenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuOpenFile.Click
        Dim OpenFile As New OpenFileDialog

        ' Yes saves first and Cancel stops; No goes on to reset and open.
        If ParamsEdited Then

            Dim Answer As MsgBoxResult
            Answer = MsgBox("The parameters in the " & ControlFile & " control file have been changed, do you want to save it?", vbYesNoCancel, "Save control file")
            If Answer = vbYes Then
                If Me.ParametersCorrect Then
                    If Not SaveControlFile(False) Then Exit Sub
                    If Not Me.UpdateCALPROConfig Then Exit Sub
                Else
                    Exit Sub
                End If
            ElseIf Answer = vbCancel Then
                Exit Sub
            End If

        End If

        ' Clears every box so values missing from the file do not carry over from the previous
        ' one.
        Call Initialize(ConfigFileCopy)

        OpenFile.FilterIndex = 1
        OpenFile.RestoreDirectory = True
        OpenFile.Filter = Utils.AppName() & " Input (*.inp)|*.inp|" & "All (*.*)|*.*"
        OpenFile.InitialDirectory = GuessBrowsingFolder(CurrentDirectory.Text)
        OpenFile.Title = "Choose a " & Utils.AppName() & " Input File Name"

        If OpenFile.ShowDialog = DialogResult.OK Then

            ' Only a fully accepted file updates WorkingDirectory, the title and ControlFile;
            ' after a failed Read the boxes keep whatever was assigned before the failure.
            If Read(OpenFile.FileName) Then
                WorkingDirectory = Path.GetDirectoryName(OpenFile.FileName)
                ' The loaded values count as edits, so leaving the form afterwards asks to save.
                ParamsEdited = True
                ControlFile = OpenFile.FileName
                Text = Path.GetFileName(ControlFile) & " - " & Utils.AppName()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Whenever the box names an existing folder, the output boxes keep their file names but move
    ''' into that folder, and WorkingDirectory and the config follow. Typing therefore writes the
    ''' config each time the text forms an existing folder. With "d:\run", a list box holding
    ''' "c:\old\x.lst" becomes "d:\run\x.lst".
    ''' </summary>
    Private Sub CurrentDirectory_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CurrentDirectory.TextChanged
        ' To handle Folder changes
        If Directory.Exists(CurrentDirectory.Text) Then

            If Microsoft.VisualBasic.Right(Trim(CurrentDirectory.Text), 1) = "\" Then
                DataOutputFileBox.Text = CurrentDirectory.Text & Path.GetFileName(DataOutputFileBox.Text)
                ListOutputFile.Text = CurrentDirectory.Text & Path.GetFileName(ListOutputFile.Text)
            Else
                DataOutputFileBox.Text = CurrentDirectory.Text & "\" & Path.GetFileName(DataOutputFileBox.Text)
                ListOutputFile.Text = CurrentDirectory.Text & "\" & Path.GetFileName(ListOutputFile.Text)

            End If
            ConfigFileCopy.WorkDir = CurrentDirectory.Text
            WorkingDirectory = CurrentDirectory.Text
            ConfigFileCopy.Update()
        End If
    End Sub

    ''' <summary>
    ''' Validates, asks before overwriting an existing list file, saves the control file (with a
    ''' dialog if untitled) and then writes and starts a batch file that runs the executable on that
    ''' control file. Any step that fails or is declined stops the run.
    ''' </summary>
    Private Sub RunButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunButton.Click

        Dim RunBuffer As String
        Dim ShortDir As String
        Dim BatchFileName As String = ("run_" & Utils.AppName().ToLower & ".bat")
        Dim ProcessCALWrapper As New Process

        If ParametersCorrect() Then
            If File.Exists(ListOutputFile.Text) Then
                If MsgBox("The List output file " & ListOutputFile.Text & " already exists, do you want to overwrite it?", vbYesNo) = vbNo Then
                    Exit Sub
                End If
            End If
            If Not SaveControlFile(False) Then
                Exit Sub
            End If

            ' Ensures a trailing backslash so the batch file name can be appended directly;
            ' "c:\work" gives the short form of it plus "\".
            If Microsoft.VisualBasic.Right(WorkingDirectory, 1) <> "\" Then
                ShortDir = Utils.GetShortPathName(WorkingDirectory, Utils.DirectoryPathLength.WindowsXP) & "\"
            Else
                ShortDir = Utils.GetShortPathName(WorkingDirectory, Utils.DirectoryPathLength.WindowsXP)
            End If

            ' The first two characters, such as "c:", switch drives, because cd in a batch file
            ' does not change the current drive.
            RunBuffer = Microsoft.VisualBasic.Left(ShortDir, 2) & vbCrLf
            RunBuffer = RunBuffer & "cd " & """" & ShortDir & """" & vbCrLf
            ' The executable path is quoted in case its short form still holds spaces.
            RunBuffer = RunBuffer & """" & Utils.GetShortPathName(ExecutableFile.Text, Utils.DirectoryPathLength.WindowsXP) & """" & " "
            ' The control file goes with its short path, so it is found wherever it was saved; the
            ' cd line above sets the folder the run works in.
            RunBuffer = RunBuffer & Utils.GetShortPathName(ControlFile, Utils.DirectoryPathLength.WindowsXP) & vbCrLf
            ' pause keeps the console window open until a key is pressed, so the run's output can
            ' be read.
            RunBuffer = RunBuffer & "pause"

            Try
                ' Each run overwrites the previous "run_" batch file in the working folder.
                System.IO.File.WriteAllText(ShortDir & BatchFileName, RunBuffer)

                ProcessCALWrapper.StartInfo.FileName = ShortDir & BatchFileName

                If File.Exists(ProcessCALWrapper.StartInfo.FileName) Then
                    ProcessCALWrapper.Start()
                Else
                    MsgBox("Unable to find" & ProcessCALWrapper.StartInfo.FileName & "file", vbExclamation)
                End If

            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Reads the whole file, drops line feeds and splits on carriage returns, so each CRLF line
    ''' becomes one entry. Each line goes through Utils.ParseInpData; parse failures are counted,
    ''' and any non-empty value whose name AssignVar rejects ends the read with False. Otherwise it
    ''' returns True, also when the user stops after repeated errors.
    ''' </summary>
    Public Function Read(ByVal InputFileName As String) As Boolean
        Dim Buffer As String

        Dim InpLines() As String
        Dim ParamName As String ' Name of parameter as defined by user
        Dim ParamVal As String ' Value of a parameter defined by user
        Dim I As Integer ' Counter
        Dim NumberOfError As Integer = 0 '    Variable to count number of errors in "*.INP" file
        Dim Comment As String ' Comment associated with file names.


        Dim ContinueReading As Boolean
        Dim Answer As MsgBoxResult
        Dim EndOfReading As String
        Comment = ","

        ParamName = ""
        ParamVal = ""

        Buffer = System.IO.File.ReadAllText(InputFileName)
        'Adjust for linefeed in the ReadAllText operation
        Buffer = Buffer.Replace(vbLf, "")
        InpLines = Buffer.Split(vbCr)
        I = 0

        While I < InpLines.Length

            If Not Utils.ParseInpData(InpLines, I, ParamName, ParamVal, Comment) Then
                NumberOfError = NumberOfError + 1
            Else
                ' Len of a non-empty value converts to True, so blank values are skipped and the
                ' box keeps its current text.
                If Len(Trim(ParamVal)) Then
                    If Not AssignVar(ParamName, ParamVal) Then
                        Return False ' Incorrect syntax in the input control file
                    End If
                End If
            End If
            I = I + 1

            ' More than 3 means the 4th failed line triggers the prompt; Yes resets the count, so
            ' the prompt can come back after 4 more failures.
            If NumberOfError > 3 Then
                EndOfReading = "There have been more than 3 errors in the Input File " & InputFileName & ".  Input file may not be a CALMET control file.  Do wish to continue reading the file?"
                Answer = MsgBox(EndOfReading, vbYesNo, Utils.AppName())
                If Answer = vbYes Then
                    NumberOfError = 0
                    ContinueReading = True
                Else
                    ContinueReading = False

                    Exit While ' To exit the While loop
                End If
            End If
        End While


        Return True

    End Function

    ''' <summary>
    ''' Maps one parameter name from the control file to its box; names are trimmed and
    ''' case-sensitive, and any other name returns False. The object value is trimmed as text before
    ''' it is stored.
    ''' </summary>
    Private Function AssignVar(ByVal VarName As String, ByVal VarVal As Object) As Boolean
        Select Case Trim(VarName)
            Case "CTGFIL"
                DataInputFileBox.Text = Trim(VarVal)
            Case "COMPLST"
                ListOutputFile.Text = Trim(VarVal)
            Case "COMPFIL"
                DataOutputFileBox.Text = Trim(VarVal)
            Case "LCFILES"
                ' Both radio buttons are set so exactly one stays checked whatever the previous
                ' state was.
                ConvertToUpperCaseButtonNo.Checked = Utils.ConvStringToBool(VarVal)
                ConvertToUpperCaseButtonYes.Checked = Not ConvertToUpperCaseButtonNo.Checked
            Case Else
                Return False
        End Select

        Return True

    End Function
End Class
