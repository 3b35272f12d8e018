' Main window of a front end that edits, saves, reloads and runs control files for the PXTRACT
' precipitation extraction processor. On start it loads CALPRO.CFG from the program folder and
' fills the boxes from that configuration or from defaults. It keeps a copy of the configuration
' that is updated when the working folder changes, before a new or opened file replaces edited
' work, and when the form closes with a save. Save turns the form state into the fixed-layout
' control text, and Read splits a control file into lines and routes each parsed name and value
' through AssignVar into the controls and the date-part fields. Every save or run first passes
' ParametersCorrect, and Run then saves and starts a batch file that calls the executable on the
' control file.
Imports System.Windows.Forms.DateTimePickerFormat
Imports System.ComponentModel

Public Class frmMain

#Region "Class fields"

    'Main Program fields

    Dim ConfigFileCopy As ConfigFileInfo            'Local copy of the config file information 
    ''' <summary>
    ''' WorkingDirectory is the last existing folder shown in the working directory box, or the
    ''' folder of the control file opened.
    ''' </summary>
    Dim WorkingDirectory As String                  'Working directory

    'Form related fields
    Dim ControlFile As String                       'The control file name of the file opened within the form
    ''' <summary>
    ''' Within this class only a successful open sets it True and a successful SaveControlFile
    ''' clears it; New, Open and closing offer to save only while it is True.
    ''' </summary>
    Dim ParamsEdited As Boolean                     'Indicate if parameters have been edited in the form

    'Variables used when reading control file
    Dim ProcPeriodStartYear As Integer
    ''' <summary>
    ''' Read collects year, month and day separately and builds the two dates only after its loop,
    ''' because setting one part of a picker at a time can form an invalid date, e.g. day 31
    ''' followed by month 2. These fields start at 0 and are not reset between reads, so a file
    ''' lacking a part keeps the value from an earlier read.
    ''' </summary>
    Dim ProcPeriodStartMonth As Integer
    Dim ProcPeriodStartDay As Integer

    Dim ProcPeriodEndYear As Integer
    Dim ProcPeriodEndMonth As Integer
    Dim ProcPeriodEndDay As Integer

    ''' <summary>
    ''' Next grid row to fill with an IDSTATE or IDSTN value; Read resets it to 0 and AssignVar
    ''' advances it by one per code.
    ''' </summary>
    Dim RowIndex As Integer

#End Region

#Region "Constructor"

    ''' <summary>
    ''' Order matters: the config copy must exist before Initialize reads it, and Initialize touches
    ''' controls that only exist after InitializeComponent.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ' CALPRO.CFG is looked for next to the running executable, whatever the process current
        ' directory is.
        ConfigFileCopy = New ConfigFileInfo(My.Application.Info.DirectoryPath & "\" & "CALPRO.CFG")

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        'Initialize the form
        Initialize(ConfigFileCopy)

        'Change the how the date chooser displays the date
        StartDateBox.Format = DateTimePickerFormat.Custom
        ' dd MMMM yyyy shows a two-digit day, the full month name and a four-digit year; the time
        ' part is hidden but still held in Value.
        StartDateBox.CustomFormat = "dd MMMM yyyy"
        EndDateBox.Format = DateTimePickerFormat.Custom
        EndDateBox.CustomFormat = "dd MMMM yyyy"
    End Sub

#End Region

#Region "Initialize method"

    ''' <summary>
    ''' Resets the form to a fresh untitled state from the config copy and defaults; the
    ''' constructor, New and Open call it. It leaves ParamsEdited, the date-part fields, the mode
    ''' buttons and the station grid as they are.
    ''' </summary>
    Private Sub Initialize(ByVal ConfigFile As ConfigFileInfo)

        Dim ExeDir As String = My.Application.Info.DirectoryPath

        ' The "Untitled" text is what SaveControlFile checks to decide whether to ask for a file
        ' name.
        ControlFile = "Untitled"
        'Set form title
        Me.Text = ControlFile & " -" & AppName()

        'Set labels and button texts
        Label1.Text = AppName() & " General Information"
        AboutMenuItem.Text = "About " & AppName()
        HelpManualToolStripMenuItem.Text = AppName() & " Help"

        'Initialize the current directory
        If ConfigFile.WorkDir <> "" Then
            ' Setting this box raises CurrentDirectory_TextChanged, which, when the folder exists,
            ' sets WorkingDirectory and rewrites both output boxes; the assignments further down
            ' then override those boxes.
            CurrentDirectory.Text = ConfigFile.WorkDir
        Else
            CurrentDirectory.Text = ExeDir
        End If

        'Remove last directory separator if there is an extra one
        If Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Trim(CurrentDirectory.Text), 1) = "\" Then
            ' Example: "C:\work\" becomes "C:\work", so later code can join names with a single
            ' "\".
            CurrentDirectory.Text = Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Trim(CurrentDirectory.Text), Len(CurrentDirectory.Text) - 1)
        End If

        'Check if the last file used is defined in the config file and set the file name
        'in the appropriate box. If it's not defined in the config file, try with a default name
        'in the application directory. If not found, just set the file box empty 
        If IO.File.Exists(ConfigFile.Find(AppName() & "_EXE")) Then
            ' A configured executable path is used only if that file still exists; otherwise the
            ' default name in the program folder is tried, and failing that the box is left empty.
            ExecutableFile.Text = ConfigFile.Find(AppName() & "_EXE")
        Else
            If IO.File.Exists(ExeDir & "\" & AppName() & ".exe") Then
                ExecutableFile.Text = ExeDir & "\" & AppName() & ".exe"
            Else
                ExecutableFile.Text = ""
            End If
        End If

        ' Same fallback chain as the executable: the configured path, then params.pxt in the
        ' program folder, then empty.
        If IO.File.Exists(ConfigFile.Find(AppName() & "_PARAM")) Then
            ParameterFile.Text = ConfigFile.Find(AppName() & "_PARAM")
        Else
            If IO.File.Exists(ExeDir & "\params.pxt") Then
                ParameterFile.Text = ExeDir & "\params.pxt"
            Else
                ParameterFile.Text = ""
            End If

        End If
        'Sets the list output file
        If CurrentDirectory.Text <> "" Then
            ' The list file goes into the working folder under the name AppName() gives plus .lst.
            ListOutputFile.Text = CurrentDirectory.Text & "\" & AppName() & ".lst"
        Else
            ListOutputFile.Text = ExeDir & "\" & AppName() & ".lst"
        End If

        'sets the data output file
        DataOutputFileBox.Text = "td3240.dat"

        'Initialize the date chooser with current date
        StartDateBox.Value = Date.Now
        ' The end defaults to one day after the start with the same time of day, so a fresh form
        ' passes the date-order check in ParametersCorrect.
        EndDateBox.Value = StartDateBox.Value.AddDays(1)

        'Initialize julian date 
        JulianDayStart.Text = StartDateBox.Value.DayOfYear
        ' Set directly as well as by the ValueChanged handlers; DayOfYear counts from 1, so 1
        ' February gives 32.
        JulianDayEnd.Text = EndDateBox.Value.DayOfYear


        ' LCFILES defaults to lower case: the No button means file names are not turned to upper
        ' case.
        ConvertToUpperCaseButtonYes.Checked = False
        ConvertToUpperCaseButtonNo.Checked = True


        'File/path names are kept in lower case
        CurrentDirectory.Text = CurrentDirectory.Text.ToLower()
        ' Lowercasing CurrentDirectory above raises TextChanged only if its case actually changed;
        ' then the handler prefixes both output boxes with the folder before they are lowercased
        ' here, so td3240.dat may or may not carry a folder at this point.
        ExecutableFile.Text = ExecutableFile.Text.ToLower()
        ParameterFile.Text = ParameterFile.Text.ToLower()
        ListOutputFile.Text = ListOutputFile.Text.ToLower()
        DataOutputFileBox.Text = DataOutputFileBox.Text.ToLower()

    End Sub

#End Region
    
#Region "Private/Public method to guess browsing folder"

    ''' <summary>
    ''' Picks a start folder for a dialog from a box's text: the text itself when it names an
    ''' existing folder, else the folder part of a path when that exists, else WorkingDirectory.
    ''' Example: "c:\data\run.inp" with c:\data present gives "c:\data"; a bare "run.inp" has an
    ''' empty folder part, so WorkingDirectory comes back.
    ''' </summary>
    Public Function GuessBrowsingFolder(ByVal FileName As String) As String
        FileName = Microsoft.VisualBasic.Trim(FileName)
        'If no file and no info then return the current working directory
        If Len(FileName) = 0 Then
            Return WorkingDirectory
        End If

        'Check if info is a directory. If yes return info
        If IO.Directory.Exists(FileName & "\") Then
            ' Appending "\" makes GetFullPath return the folder with a trailing separator, e.g.
            ' "c:\data" gives "c:\data\".
            Return IO.Path.GetFullPath(FileName & "\")
        End If

        'If info is a file path with file name then return the directory
        If IO.Directory.Exists(IO.Path.GetDirectoryName(FileName)) Then
            Return IO.Path.GetDirectoryName(FileName)
        End If
        Return WorkingDirectory
    End Function

    ''' <summary>
    ''' Same steps as the one-argument form, with one more fallback tried only when the text yields
    ''' no existing folder: the folder of a path taken from the config file.
    ''' </summary>
    Public Function GuessBrowsingFolder(ByVal Info As String, ByVal FileNameFromConfigFile As String) As String
        Info = Microsoft.VisualBasic.Trim(Info)

        'If no file and no info then return the current working directory
        If Len(Info) = 0 Then
            Return WorkingDirectory
        End If

        'Check if info is a directory. If yes return info
        If IO.Directory.Exists(Info & "\") Then
            Return IO.Path.GetFullPath(Info & "\")
        End If

        'If info is a file path with file name then return the directory
        If IO.Directory.Exists(IO.Path.GetDirectoryName(Info)) Then
            Return IO.Path.GetDirectoryName(Info)
        End If

        'If the path in the info is wrong then try to check if the FileName contains
        'the directory. If yes return the directory name

        If IO.Directory.Exists(IO.Path.GetDirectoryName(FileNameFromConfigFile)) Then
            Return IO.Path.GetDirectoryName(FileNameFromConfigFile)
        End If

        Return WorkingDirectory
    End Function

#End Region

#Region "ParametersCorrect method to check correctness of the input parameters"

    ''' <summary>
    ''' Checks the form before any save or run in a fixed order, stopping at the first problem with
    ''' a message and False. It can also create the working folder after asking, which through the
    ''' folder handler moves the output boxes and updates the config copy.
    ''' </summary>
    Private Function ParametersCorrect() As Boolean
        ' Dates are rebuilt at midnight so only the calendar day counts: a start at 14:00 and an
        ' end at 09:00 on the same day become equal and pass, since only a start after the end
        ' fails.
        Dim StartDate As New Date(StartDateBox.Value.Year, StartDateBox.Value.Month, StartDateBox.Value.Day, 0, 0, 0)
        Dim EndDate As New Date(EndDateBox.Value.Year, EndDateBox.Value.Month, EndDateBox.Value.Day, 0, 0, 0)
        Dim NewDirectory As IO.DirectoryInfo
        'Check current working directory
        If Len(Microsoft.VisualBasic.Trim(CurrentDirectory.Text)) = 0 Then
            MsgBox("Please specify a current working directory ", MsgBoxStyle.Exclamation)
            Return False
        End If

        If Not IO.Directory.Exists(CurrentDirectory.Text) Then
            ' Answering No ends the check with False and no further message.
            If MsgBox("The current working directory " & CurrentDirectory.Text & " does not exist, would you like to create it?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' The result is checked for both Nothing and Exists = False before the new folder
                ' is used.
                NewDirectory = Utils.CreateFolder(CurrentDirectory.Text)
                If NewDirectory Is Nothing OrElse NewDirectory.Exists = False Then
                    MsgBox("Unable to create specified directory, the name must be invalid" & CurrentDirectory.Text & "please specify a valid directory name", MsgBoxStyle.Exclamation)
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

        'Check executable file
        If Len(Microsoft.VisualBasic.Trim(ExecutableFile.Text)) = 0 Then
            MsgBox("Please specify a " & AppName() & " executable file ", MsgBoxStyle.Exclamation)
            Return False
        End If

        ' The executable and parameter file must already exist; the list and data files are only
        ' checked for non-empty names.
        If Not IO.File.Exists(ExecutableFile.Text) Then
            MsgBox("The " & AppName() & " executable file " & ExecutableFile.Text & " can not be found", MsgBoxStyle.Exclamation)
            Return False
        End If

        'Check parameter file
        If Len(Microsoft.VisualBasic.Trim(ParameterFile.Text)) = 0 Then
            MsgBox("Please specify a " & AppName() & " parameter file ", MsgBoxStyle.Exclamation)
            Return False
        End If

        If Not IO.File.Exists(ParameterFile.Text) Then
            MsgBox("The " & AppName() & " parameter file " & ParameterFile.Text & " can not be found", MsgBoxStyle.Exclamation)
            Return False
        End If
        'Check list ouput file

        If Len(Microsoft.VisualBasic.Trim(ListOutputFile.Text)) = 0 Then
            MsgBox("Please specify a " & AppName() & " list file ", MsgBoxStyle.Exclamation)
            Return False
        End If
        'check the data output file
        If Len(Microsoft.VisualBasic.Trim(DataOutputFileBox.Text)) = 0 Then
            MsgBox("Please specify a " & AppName() & " data output file ", MsgBoxStyle.Exclamation)
            Return False
        End If

        'Check date ranges
        If StartDate > EndDate Then
            MsgBox("Ending date must be greater than starting date", MsgBoxStyle.Exclamation)
            Return False
        End If

        Return True
    End Function

#End Region


#Region "Browse buttons sub"

    ''' <summary>
    ''' One handler serves all four browse buttons and tells them apart by sender; the folder button
    ''' uses a FolderBrowserDialog, the others an OpenFileDialog with a filter and start folder
    ''' chosen per button. Both dialogs are created on every click though only one is shown.
    ''' </summary>
    Private Sub Browse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BrowseInp.Click, BrowsePmt.Click, BrowseExe.Click, BrowseFolder.Click
        Dim OpenFb As New OpenFileDialog()
        Dim OpenFolder As New FolderBrowserDialog()

        If sender.Equals(BrowseFolder) Then
            ' The browser opens rooted at My Computer and preselects the box's folder if it
            ' exists, else WorkingDirectory.
            OpenFolder.RootFolder = Environment.SpecialFolder.MyComputer
            If IO.Directory.Exists(CurrentDirectory.Text) Then
                OpenFolder.SelectedPath = CurrentDirectory.Text
            Else
                OpenFolder.SelectedPath = WorkingDirectory
            End If
            OpenFolder.Description = "Select a Current Working Directory:"
            If OpenFolder.ShowDialog() = DialogResult.OK Then
                ' Setting the box raises TextChanged, which moves the output boxes into the chosen
                ' folder and updates the config copy; WorkingDirectory is set again here either
                ' way.
                CurrentDirectory.Text = OpenFolder.SelectedPath
                WorkingDirectory = OpenFolder.SelectedPath
            End If
        Else

            OpenFb.FilterIndex = 1
            ' RestoreDirectory puts the process current directory back after the dialog closes, so
            ' browsing does not change where relative paths resolve.
            OpenFb.RestoreDirectory = True

            If sender.Equals(BrowseExe) Then
                OpenFb.Filter = AppName() & " Executable (*.exe)|*.exe|All (*.*)|*.*"
                OpenFb.InitialDirectory = GuessBrowsingFolder(ExecutableFile.Text)
                OpenFb.Title = "Choose a " & AppName() & " Executable File"
                If OpenFb.ShowDialog() = DialogResult.OK Then
                    ExecutableFile.Text = OpenFb.FileName
                End If
            ElseIf sender.Equals(BrowsePmt) Then
                ' The first filter entry, selected by FilterIndex 1, matches *.smg; the second
                ' shows all files.
                OpenFb.Filter = AppName() & " Param (*.smg)|*.smg|All (*.*)|*.*"
                OpenFb.InitialDirectory = GuessBrowsingFolder(ParameterFile.Text)
                OpenFb.Title = "Choose a " & AppName() & " Parameter File"
                If OpenFb.ShowDialog() = DialogResult.OK Then
                    ParameterFile.Text = OpenFb.FileName
                End If
            ElseIf sender.Equals(BrowseInp) Then
                OpenFb.Filter = AppName() & " Input (*.dat)|*.dat|All (*.*)|*.*"
                ' The data button fills DataOutputFileBox, which Save writes as the PRECDAT input;
                ' its start folder comes from that box's current text.
                OpenFb.InitialDirectory = GuessBrowsingFolder(DataOutputFileBox.Text)
                OpenFb.Title = "Choose a  station data File"

                If OpenFb.ShowDialog() = DialogResult.OK Then
                    DataOutputFileBox.Text = OpenFb.FileName
                End If
            End If
        End If

    End Sub

#End Region

#Region "Form show method"
    ''' <summary>
    ''' Shows a form modally and disposes it once it closes, so the same form object can't be shown
    ''' again afterwards.
    ''' </summary>
    Private Sub ShowForm(ByVal AppForm As Form)
        AppForm.ShowDialog()
        AppForm.Dispose()
    End Sub

#End Region

#Region "About and employed processors menu item subs"

    Private Sub AboutMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AboutMenuItem.Click
        ' The About form is shown modally through its default instance and, unlike ShowForm, is
        ' not disposed.
        AboutForm.ShowDialog()
    End Sub

    Private Sub HelpManualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpManualToolStripMenuItem.Click
        Dim HelpFileName As String
        ' The help file is expected under a HELP FILES folder next to the executable, named from
        ' AppName() followed by Help.chm.
        HelpFileName = My.Application.Info.DirectoryPath & "\" & "HELP FILES\" & AppName() & "Help.chm"
        If IO.File.Exists(HelpFileName) Then
            Help.ShowHelp(Me, HelpFileName)
        Else
            MsgBox("Help file " & HelpFileName & " can not be found", MsgBoxStyle.Exclamation)
        End If

    End Sub
#End Region

#Region "View/Edit file sub"

    ''' <summary>
    ''' Lets the user pick any file and opens it in the text editor named by the config copy; if
    ''' that editor is missing it offers to pick another, which then replaces TxtEditor in the
    ''' config copy.
    ''' </summary>
    Private Sub ViewFileToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ViewFileToolStripMenuItem.Click
        Dim OpenFb As New OpenFileDialog()
        Dim OpenFb2 As New OpenFileDialog()
        Dim Editor As New Process

        OpenFb.FilterIndex = 1
        OpenFb.Filter = "List (*.lst)|*.lst|Input (*.inp)|*.inp|Data (*.dat)|*.dat|All (*.*)|*.*"
        OpenFb.InitialDirectory = GuessBrowsingFolder(CurrentDirectory.Text)
        OpenFb.Title = "Choose a file to view or edit"


        If OpenFb.ShowDialog() = DialogResult.OK Then
            Editor.StartInfo.FileName = ConfigFileCopy.TxtEditor
            ' The file name is quoted so a path with spaces reaches the editor as one argument.
            Editor.StartInfo.Arguments = """" & OpenFb.FileName & """"
            If IO.File.Exists(Editor.StartInfo.FileName) Then
                Editor.Start()
            Else
                If MsgBox("Can not found " & ConfigFileCopy.TxtEditor & " Would you like to give another location", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    OpenFb2.FilterIndex = 1
                    OpenFb2.Filter = "Notepad (*.exe)|*.exe|All (*.*)|*.*"
                    OpenFb2.InitialDirectory = GuessBrowsingFolder(CurrentDirectory.Text)

                    If OpenFb2.ShowDialog = DialogResult.OK Then
                        Editor.StartInfo.FileName = OpenFb2.FileName
                        ' The new editor is stored in ConfigFileCopy only; this method does not
                        ' call Update.
                        ConfigFileCopy.TxtEditor = OpenFb2.FileName
                        Editor.Start()
                    End If
                End If

            End If
        End If

    End Sub

#End Region

#Region "SaveControlFile and Save file for new data method"

    ''' <summary>
    ''' Writes the control file, asking for a name when none is set yet or when SaveAs is True. It
    ''' returns False only when the user cancels the dialog; Save shows its own write errors and
    ''' returns nothing, so True comes back, and ParamsEdited is cleared, whenever a name was
    ''' chosen.
    ''' </summary>
    Private Function SaveControlFile(Optional ByVal SaveAs As Boolean = False) As Boolean
        'If optional param are present then request the input files names
        If ControlFile = "Untitled" Or SaveAs Then

            Dim SaveFb As New SaveFileDialog
            SaveFb.FilterIndex = 1
            SaveFb.RestoreDirectory = True
            ' Passing WorkingDirectory gives it back, or its full form with a trailing separator
            ' when the folder exists.
            SaveFb.InitialDirectory = GuessBrowsingFolder(WorkingDirectory)

            If SaveAs Then
                SaveFb.Filter = AppName() & " Input (*.inp)|*.inp|All (*.*)|*.*"
                SaveFb.Title = "Save " & AppName() & " Input file As"
            Else
                ' A first save proposes the lower-cased app name with .inp and filters on .inp
                ' only; Save As also offers all files.
                SaveFb.FileName = AppName.ToLower() & ".inp"
                SaveFb.Filter = AppName() & " Input (*.inp)|*.inp"
                SaveFb.Title = "Choose a " & AppName() & " Input File Name"
            End If

            If SaveFb.ShowDialog() = DialogResult.OK Then
                Save(SaveFb.FileName)
                ' The title always shows .inp: saving as run.txt writes run.txt but titles the
                ' window run.inp.
                Me.Text = IO.Path.GetFileNameWithoutExtension(SaveFb.FileName) & ".inp - " & AppName()
                ' ControlFile is set after the write, so the next plain save goes straight to this
                ' path without a dialog.
                ControlFile = SaveFb.FileName
            Else
                Return False
            End If
        Else
            Save(ControlFile)
        End If

        'Ouputs were not edited anymore after saved the file
        ParamsEdited = False

        Return True
    End Function

    ''' <summary>
    ''' Builds the whole control file text through AddLineTo and writes it in one WriteAllText call
    ''' at the end. Values sit between ! marks after a NAME = label, and the descriptive lines
    ''' around them are fixed text.
    ''' </summary>
    Private Sub Save(ByVal filename As String)

        Dim FullContent As String = ""

        'Main informations
        AddLineTo(FullContent, "        -------------------------------------------------------------------------------")
        AddLineTo(FullContent, " ")
        AddLineTo(FullContent, "                 PXTRACT PROCESSOR CONTROL FILE")
        AddLineTo(FullContent, "                 ------------------------------")
        AddLineTo(FullContent, " ")
        AddLineTo(FullContent, "  CALMET accepts data for a number of precipitation stations in a ")
        AddLineTo(FullContent, "  single PRECIP.DAT file.  These data are obtained in the NCDC TD-3240")
        AddLineTo(FullContent, "  format, with either fixed (hourly event records) or variable record")
        AddLineTo(FullContent, "  length (daily records of hourly precipitation events).  This NCDC format")
        AddLineTo(FullContent, "  typically places data for many stations and long periods in a single")
        AddLineTo(FullContent, "  file.  PXTRACT extracts a subset of stations, for a specific period,")
        AddLineTo(FullContent, "  into files for subsequent processing by PMERGE.  Each output file")
        AddLineTo(FullContent, "  contains the data for a single station.")
        AddLineTo(FullContent, " ")
        AddLineTo(FullContent, "-------------------------------------------------------------------------------")
        'Group IO-files

        AddLineTo(FullContent, " ")
        AddLineTo(FullContent, "INPUT GROUP: 0 -- Input and Output Files")
        AddLineTo(FullContent, "--------------")
        AddLineTo(FullContent, " ")
        AddLineTo(FullContent, "     Input and Output files:")
        AddLineTo(FullContent, "     -----------------------")
        AddLineTo(FullContent, " ")
        AddLineTo(FullContent, "     Default Name  Type          File Name")
        AddLineTo(FullContent, "     ------------  ----          ---------")
        ' The data file is written through its short path while RUNLST takes the box text
        ' unchanged; the notes below limit names to 70 characters.
        AddLineTo(FullContent, "     TD3240.DAT    input    ! PRECDAT = " & GetShortPathName(Microsoft.VisualBasic.Trim(DataOutputFileBox.Text), DirectoryPathLength.WindowsXP) & " !")
        AddLineTo(FullContent, "     PXTRACT.LST   output   ! RUNLST  = " & ListOutputFile.Text & "  !")
        AddLineTo(FullContent, " ")
        AddLineTo(FullContent, "     All file names will be converted to lower case if LCFILES = T")
        AddLineTo(FullContent, "     Otherwise, if LCFILES = F, file names will be converted to UPPER CASE")
        ' The No button means "don't convert to upper case", so its Checked value, through
        ' ConvBool, is what goes in as LCFILES, T standing for lower case.
        AddLineTo(FullContent, "     (LCFILES)                  Default: T      ! LCFILES = " & ConvBool(ConvertToUpperCaseButtonNo.Checked) & " !")
        AddLineTo(FullContent, "        T = lower case")
        AddLineTo(FullContent, "        F = UPPER CASE")
        AddLineTo(FullContent, " ")
        AddLineTo(FullContent, "     NOTES: 1)  File/path names can be up to 70 characters in length;")
        AddLineTo(FullContent, "            2)  Output files are named automatically using the state/station")
        AddLineTo(FullContent, "                ID (e.g., 412797.DAT for station 412707)")
        AddLineTo(FullContent, " ")
        AddLineTo(FullContent, "        !END! ")

        AddLineTo(FullContent, " ")
        AddLineTo(FullContent, "--------------------------------------------------------------------------------")

        'Run control parameters
        AddLineTo(FullContent, " ")
        AddLineTo(FullContent, "INPUT GROUP: 1 -- Run control parameters")
        AddLineTo(FullContent, "--------------")

        AddLineTo(FullContent, " ")
        AddLineTo(FullContent, "--- Processing Period ---")
        AddLineTo(FullContent, " ")
        ' The pickers' own values are written, not the midnight dates ParametersCorrect built;
        ' only year, month and day are used.
        AddLineTo(FullContent, "     Starting date:   Year (IBYR) -- No default       ! IBYR = " & StartDateBox.Value.Year & "  !")
        AddLineTo(FullContent, "                     Month (IBMO) -- No default       ! IBMO =  " & StartDateBox.Value.Month & "  !")
        AddLineTo(FullContent, "                       Day (IBDY) -- No default       ! IBDY =  " & StartDateBox.Value.Day & "  !")
        AddLineTo(FullContent, " ")
        AddLineTo(FullContent, "     Ending date:     Year (IEYR) -- No default       ! IEYR = " & EndDateBox.Value.Year & "  !")
        AddLineTo(FullContent, "                     Month (IEMO) -- No default       ! IEMO =  " & EndDateBox.Value.Month & "  !")
        AddLineTo(FullContent, "                       Day (IEDY) -- No default       ! IEDY = " & EndDateBox.Value.Day & "  !")
        AddLineTo(FullContent, " ")
        AddLineTo(FullContent, "-------------")
        AddLineTo(FullContent, "     Specify a processing period that includes a couple of days")
        AddLineTo(FullContent, "     before and after your modeling period.")
        AddLineTo(FullContent, " ")
        AddLineTo(FullContent, " ")
        AddLineTo(FullContent, "--- Station Extraction Method ---")
        AddLineTo(FullContent, " ")
        AddLineTo(FullContent, "     Method for selecting stations to extract")

        ' The three mode buttons give ICODE 1, 2 or 3; if none is checked no ICODE line is written
        ' at all.
        If ExtractAllStationsInStatesButton.Checked Then
            AddLineTo(FullContent, "     (ICODE)                    No Default      ! ICODE = 1 !")
        ElseIf ExtractSpecifiedStationsButton.Checked Then
            AddLineTo(FullContent, "     (ICODE)                    No Default      ! ICODE = 2 !")
        ElseIf ExtractAllStationsInFileButton.Checked Then
            AddLineTo(FullContent, "     (ICODE)                    No Default      ! ICODE = 3 !")
        End If
        AddLineTo(FullContent, "            1 = Extract all stations within specified states")
        AddLineTo(FullContent, "                (2-digit state codes are entered in Input Group 2)")
        AddLineTo(FullContent, "            2 = Extract specified stations")
        AddLineTo(FullContent, "                (6-digit station codes are entered in Input Group 3)")
        AddLineTo(FullContent, "            3 = Extract all stations in the TD3240 file")
        AddLineTo(FullContent, " ")
        AddLineTo(FullContent, "     Number of states OR stations to extract")
        AddLineTo(FullContent, "     (Used only if ICODE= 1 OR 2)")
        If ExtractAllStationsInStatesButton.Checked Or ExtractSpecifiedStationsButton.Checked Then
            ' NSTA counts grid rows minus one, leaving out the blank row a DataGridView keeps for
            ' new entries when users may add rows: four rows in the grid give NSTA = 3. The code
            ' loops below write the same rows, 0 to Count - 2.
            AddLineTo(FullContent, "     (NSTA)                     Default: 0      ! NSTA = " & StationsCodesList.Rows.Count - 1 & "  !")
        Else
            AddLineTo(FullContent, "     (NSTA)                     Default: 0      ! NSTA = 0 !")
        End If
        AddLineTo(FullContent, "        !END!")
        AddLineTo(FullContent, " ")
        AddLineTo(FullContent, "--------------------------------------------------------------------------------")

        'State codes
        AddLineTo(FullContent, " ")
        AddLineTo(FullContent, "INPUT GROUP: 2 -- State codes (used only if ICODE=1)")
        AddLineTo(FullContent, "--------------")
        AddLineTo(FullContent, " ")
        AddLineTo(FullContent, "     Data for all precipitation stations in one or more states can be")
        AddLineTo(FullContent, "     extracted.  Specify the 2-digit code for each state selected by")
        AddLineTo(FullContent, "     entering NSTA lines.")
        AddLineTo(FullContent, "     (IDSTATE)                   No Default      ")

        If ExtractAllStationsInStatesButton.Checked Then
            ' State codes are written only for ICODE 1, each on its own line ending in !END!,
            ' since the file treats each line as a separate subgroup.
            For linest = 0 To StationsCodesList.Rows.Count - 2
                AddLineTo(FullContent, "    ! IDSTATE = " & StationsCodesList.Item(0, linest).Value & "  !  !END!")
            Next
        End If
        AddLineTo(FullContent, " ")
        AddLineTo(FullContent, "-------------")
        AddLineTo(FullContent, "     Each line is treated as a separate input subgroup and therefore")
        AddLineTo(FullContent, "     must end with an input group terminator.")
        AddLineTo(FullContent, " ")
        AddLineTo(FullContent, "State/Territory Code Table:")
        AddLineTo(FullContent, "---------------------------")
        AddLineTo(FullContent, "01 Alabama       16 Louisiana      31 North Carolina   46 West Virginia")
        AddLineTo(FullContent, "02 Arizona       17 Maine          32 North Dakota     47 Wisconsin")
        AddLineTo(FullContent, "03 Arkansas      18 Maryland       33 Ohio             48 Wyoming")
        AddLineTo(FullContent, "04 California    19 Massachusetts  34 Oklahoma         49 (not used)")
        AddLineTo(FullContent, "05 Colorado      20 Michigan       35 Oregon           50 Alaska")
        AddLineTo(FullContent, "06 Connecticut   21 Minnesota      36 Pennsylvania     51 Hawaii")
        AddLineTo(FullContent, "07 Delaware      22 Mississippi    37 Rhode Island     ")
        AddLineTo(FullContent, "08 Florida       23 Missouri       38 South Carolina   66 Puerto Rico")
        AddLineTo(FullContent, "09 Georgia       24 Montana        39 South Dakota     67 Virgin Islands")
        AddLineTo(FullContent, "10 Idaho         25 Nebraska       40 Tennessee        ")
        AddLineTo(FullContent, "11 Illinois      26 Nevada         41 Texas            91 Pacific Islands")
        AddLineTo(FullContent, "12 Indiana       27 New Hampshire  42 Utah             ")
        AddLineTo(FullContent, "13 Iowa          28 New Jersey     43 Vermont           ")
        AddLineTo(FullContent, "14 Kansas        29 New Mexico     44 Virginia          ")
        AddLineTo(FullContent, "15 Kentucky      30 New York       45 Washington       ")
        AddLineTo(FullContent, " ")
        AddLineTo(FullContent, "--------------------------------------------------------------------------------")
        'Stations codes
        AddLineTo(FullContent, " ")
        AddLineTo(FullContent, "INPUT GROUP: 3 -- Station codes (used only if ICODE=2)")
        AddLineTo(FullContent, "--------------")
        AddLineTo(FullContent, " ")
        AddLineTo(FullContent, "     Data for specific precipitation stations can be extracted.")
        AddLineTo(FullContent, "     Specify the 6-digit code for each station selected by")
        AddLineTo(FullContent, "     entering NSTA lines.")
        AddLineTo(FullContent, "     (IDSTN)                     No Default      ")
        AddLineTo(FullContent, " ")

        If ExtractSpecifiedStationsButton.Checked Then
            ' Station codes use the same grid rows and loop as the state codes but only for ICODE
            ' 2, so switching mode keeps the grid content and only changes which group receives
            ' it.
            For linest = 0 To StationsCodesList.Rows.Count - 2
                AddLineTo(FullContent, "    ! IDSTN = " & StationsCodesList.Item(0, linest).Value & "  !  !END!")
            Next
        End If

        AddLineTo(FullContent, " ")
        AddLineTo(FullContent, "-------------")
        AddLineTo(FullContent, "     Each line is treated as a separate input subgroup and therefore")
        AddLineTo(FullContent, "     must end with an input group terminator.")

        Try
            ' An existing file is replaced; on failure only the message is shown and nothing is
            ' returned to the caller.
            System.IO.File.WriteAllText(filename, FullContent)
        Catch exc As Exception
            MsgBox(exc.Message)
        End Try

    End Sub

#End Region

#Region "Sub for Menu items"

    ''' <summary>
    ''' Starts a fresh untitled form, first offering to save edited work. On Yes the form is reset
    ''' only if ParametersCorrect, the save and the config update all succeed, otherwise it keeps
    ''' its content; No discards and Cancel keeps everything.
    ''' </summary>
    Private Sub MenuNewFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuNewFile.Click
        If ParamsEdited Then
            Dim Save As MsgBoxResult = MsgBox("The parameters in the " & ControlFile & " control file have been changed, do you want to save it?", MsgBoxStyle.YesNoCancel, "Save control file")
            If Save = MsgBoxResult.Yes Then
                If ParametersCorrect() Then
                    If Not SaveControlFile() Then Exit Sub
                    If Not UpdateCALPROConfig() Then
                        Exit Sub
                    End If
                    Initialize(ConfigFileCopy)
                End If
            ElseIf Save = MsgBoxResult.Cancel Then
                Exit Sub
            ElseIf Save = MsgBoxResult.No Then
                Initialize(ConfigFileCopy)
            End If
        Else
            Initialize(ConfigFileCopy)
        End If
    End Sub

    ''' <summary>
    ''' Copies the working folder box and the two program paths into the config copy and calls
    ''' Update; if IsWriteOk is not set it shows ErrorMessage, or a generic text when that is empty,
    ''' and returns False.
    ''' </summary>
    Public Function UpdateCALPROConfig() As Boolean

        ConfigFileCopy.WorkDir = CurrentDirectory.Text
        ConfigFileCopy.Replace("PXTRACT_EXE", ExecutableFile.Text)
        ConfigFileCopy.Replace("PXTRACT_PARAM", ParameterFile.Text)
        ConfigFileCopy.Update()

        If Not ConfigFileCopy.IsWriteOk Then
            If ConfigFileCopy.ErrorMessage <> "" Then
                MsgBox(ConfigFileCopy.ErrorMessage, MsgBoxStyle.Exclamation)
            Else
                MsgBox("Problem while writting the CALPRO config file", MsgBoxStyle.Exclamation)
            End If
            Return False
        End If
        Return True
    End Function


    ''' <summary>
    ''' The save runs only after ParametersCorrect passes; its result is not needed here.
    ''' </summary>
    Private Sub MenuSaveFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuSaveFile.Click
        If ParametersCorrect() Then
            SaveControlFile()
        End If
    End Sub

    Private Sub MenuSaveAsFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuSaveAsFile.Click
        If ParametersCorrect() Then
            SaveControlFile(True)
        End If
    End Sub

    Private Sub MenuExitFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuExitFile.Click
        Me.Close()
    End Sub

#End Region

#Region "sub for form closing events"

    ''' <summary>
    ''' With edited work, Yes validates, writes the config copy with WorkingDirectory as its folder,
    ''' then saves the control file; invalid input or a cancelled save dialog cancels closing. No
    ''' closes without saving, and a failed config write only shows a message without stopping the
    ''' save or the close.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim SaveFb As New SaveFileDialog()

        If ParamsEdited Then
            Dim Save As MsgBoxResult = MsgBox("Do you want to save the changes before exiting?", MsgBoxStyle.YesNoCancel)
            If Save = MsgBoxResult.Yes Then
                If ParametersCorrect() Then
                    ConfigFileCopy.WorkDir = WorkingDirectory
                    ConfigFileCopy.Replace("PXTRACT_EXE", ExecutableFile.Text)
                    ConfigFileCopy.Replace("PXTRACT_PARAM", ParameterFile.Text)
                    ConfigFileCopy.Update()
                    If Not ConfigFileCopy.IsWriteOk Then
                        MsgBox(ConfigFileCopy.ErrorMessage, MsgBoxStyle.Exclamation)
                    End If
                    ' A cancelled save dialog keeps the form open.
                    If Not SaveControlFile() Then e.Cancel = True
                Else
                    e.Cancel = True
                End If
            ElseIf Save = MsgBoxResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub

#End Region

#Region "Open control file method and sub"

    ''' <summary>
    ''' Offers to save edited work, resets the form with Initialize, then reads a chosen control
    ''' file into it. Initialize runs before the dialog, so cancelling the dialog still leaves a
    ''' fresh untitled form.
    ''' </summary>
    Private Sub MenuOpenFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuOpenFile.Click
        Dim OpenFb As New OpenFileDialog()
        If ParamsEdited Then
            Dim Save As MsgBoxResult = MsgBox("The parameters in the " & ControlFile & " control file have been changed, do you want to save it?", MsgBoxStyle.YesNoCancel, "Save control file")
            If Save = MsgBoxResult.Yes Then
                If ParametersCorrect() Then
                    If Not SaveControlFile() Then Exit Sub
                    If Not UpdateCALPROConfig() Then
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            ElseIf Save = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If

        Initialize(ConfigFileCopy)

        OpenFb.FilterIndex = 1
        OpenFb.RestoreDirectory = True
        OpenFb.Filter = AppName() & " Input (*.inp)|*.inp|All (*.*)|*.*"
        OpenFb.InitialDirectory = GuessBrowsingFolder(CurrentDirectory.Text)
        OpenFb.Title = "Choose a " & AppName() & " Input File Name"

        If OpenFb.ShowDialog() = DialogResult.OK Then
            ' After a successful Read the file's folder becomes WorkingDirectory and ControlFile
            ' points at the file, so a plain save overwrites it, and ParamsEdited is set so
            ' leaving prompts to save. A failed Read leaves ControlFile as "Untitled" with
            ' whatever values were assigned before the failure.
            If Read(OpenFb.FileName) Then
                WorkingDirectory = IO.Path.GetDirectoryName(OpenFb.FileName)
                ParamsEdited = True
                ControlFile = OpenFb.FileName
            End If
        End If
    End Sub

#End Region

#Region "Currenct working directory change sub"

    ''' <summary>
    ''' Runs on every change of the box, so typing a path calls it once per keystroke, but it acts
    ''' only when the text names an existing folder. Then both output boxes keep their file names
    ''' and move into that folder, e.g. folder c:\run with list c:\old\x.lst gives c:\run\x.lst, and
    ''' WorkingDirectory and the config copy's WorkDir follow.
    ''' </summary>
    Private Sub CurrentDirectory_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CurrentDirectory.TextChanged

        If IO.Directory.Exists(CurrentDirectory.Text) Then
            ' A trailing separator is used as it stands, so c:\run\ also gives c:\run\x.lst
            ' without a doubled "\".
            If Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Trim(CurrentDirectory.Text), 1) = "\" Then
                DataOutputFileBox.Text = CurrentDirectory.Text & IO.Path.GetFileName(DataOutputFileBox.Text)
                ListOutputFile.Text = CurrentDirectory.Text & IO.Path.GetFileName(ListOutputFile.Text)
            Else
                DataOutputFileBox.Text = CurrentDirectory.Text & "\" & IO.Path.GetFileName(DataOutputFileBox.Text)
                ListOutputFile.Text = CurrentDirectory.Text & "\" & IO.Path.GetFileName(ListOutputFile.Text)
            End If
            ConfigFileCopy.WorkDir = CurrentDirectory.Text
            WorkingDirectory = CurrentDirectory.Text
            ConfigFileCopy.Update()
        End If

    End Sub

#End Region

#Region "Stations codes selection"

    ''' <summary>
    ''' Mode 2 enables the grid and labels its column for station codes; the rows already in it stay
    ''' as they are.
    ''' </summary>
    Private Sub ExtractSpecifiedStationsButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExtractSpecifiedStationsButton.CheckedChanged
        If ExtractSpecifiedStationsButton.Checked Then
            StationsCodesList.Enabled = True

            StationsCodesList.RowsDefaultCellStyle.BackColor = Color.White
            If StationsCodesList.Columns.Count >= 1 Then
                StationsCodesList.Columns(0).HeaderText = "Station(s) code"
            End If

        End If
    End Sub

    ''' <summary>
    ''' Each mode handler acts only for the button becoming checked, because CheckedChanged also
    ''' fires for the one being unchecked; this one labels the column for state codes.
    ''' </summary>
    Private Sub ExtractAllStationsInStatesButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExtractAllStationsInStatesButton.CheckedChanged
        If ExtractAllStationsInStatesButton.Checked Then
            StationsCodesList.Enabled = True

            StationsCodesList.RowsDefaultCellStyle.BackColor = Color.White
            If StationsCodesList.Columns.Count >= 1 Then
                StationsCodesList.Columns(0).HeaderText = "State(s) code"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mode 3 disables the grid and gives its rows the header back colour so it looks inactive; the
    ''' codes stay in the grid and Save just doesn't write them.
    ''' </summary>
    Private Sub ExtractAllStationsInFileButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExtractAllStationsInFileButton.CheckedChanged
        If ExtractAllStationsInFileButton.Checked Then
            StationsCodesList.Enabled = False

            StationsCodesList.RowsDefaultCellStyle.BackColor = StationsCodesList.RowHeadersDefaultCellStyle.BackColor
            StationsCodesList.ClearSelection()
        End If
    End Sub
#End Region

#Region "Run button sub"
    ''' <summary>
    ''' Validates, asks before overwriting an existing list file, saves the control file, then
    ''' writes run_ plus the lower-cased app name plus .bat into the working folder and starts it.
    ''' Declining the overwrite or cancelling the save dialog stops before any batch file is
    ''' written.
    ''' </summary>
    Private Sub RunButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RunButton.Click

        Dim WorkingDirectoryShortPath As String
        Dim DriveName As String
        Dim BatFileName As String = "run_" & AppName.ToLower & ".bat"
        Dim BatFileContent As String
        Dim RunPxtract As New Process

        If ParametersCorrect() Then
            If IO.File.Exists(ListOutputFile.Text) Then
                If MsgBox("The List output file " & ListOutputFile.Text & " already exists, do you want to overwrite it?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
            If Not SaveControlFile() Then
                Exit Sub
            End If
            If Microsoft.VisualBasic.Right(WorkingDirectory, 1) <> "\" Then
                ' A separator is ensured so the batch file name can be appended directly, e.g. a
                ' short path D:\MODELR~1 becomes D:\MODELR~1\.
                WorkingDirectoryShortPath = GetShortPathName(WorkingDirectory, DirectoryPathLength.WindowsXP) & "\"
            Else
                WorkingDirectoryShortPath = GetShortPathName(WorkingDirectory, DirectoryPathLength.WindowsXP)
            End If

            ' The first two characters give the drive, e.g. D:, written as its own line because cd
            ' alone does not switch drives in a batch file.
            DriveName = Microsoft.VisualBasic.Left(WorkingDirectoryShortPath, 2)
            BatFileContent = DriveName & ControlChars.NewLine
            BatFileContent += "cd " & Chr(34) & WorkingDirectoryShortPath & Chr(34) & ControlChars.NewLine
            BatFileContent += Chr(34) & GetShortPathName(ExecutableFile.Text, DirectoryPathLength.WindowsXP) & Chr(34) & " "
            ' The control file goes with its short path, so it is found wherever it was saved; the
            ' cd line above sets the folder the run works in.
            BatFileContent += GetShortPathName(ControlFile, DirectoryPathLength.WindowsXP) & ControlChars.NewLine
            ' pause keeps the console window open after the run so its output can be read.
            BatFileContent += "pause"

            Try
                IO.File.WriteAllText(WorkingDirectoryShortPath & BatFileName, BatFileContent)
                RunPxtract.StartInfo.FileName = WorkingDirectoryShortPath & BatFileName
                ' Errors from writing the batch file or starting it land in the Catch and are
                ' shown as a message.
                If IO.File.Exists(RunPxtract.StartInfo.FileName) Then
                    RunPxtract.Start()
                Else

                    MsgBox("Unable to find" & RunPxtract.StartInfo.FileName & "file", MsgBoxStyle.Exclamation)
                End If
            Catch exc As Exception
                MsgBox(exc.Message)
            End Try
        End If
    End Sub
#End Region

#Region "Sub/Method for getting output information"

    ''' <summary>
    ''' Reads the whole file, splits it into lines and gives each to ParseInpData for a name and
    ''' value; non-blank values go to AssignVar. A value AssignVar rejects ends the read at once
    ''' with False, leaving earlier assignments in the form. Parse failures are only counted; after
    ''' more than three the user may go on with the count reset or stop, and either way the dates
    ''' are set and True is returned.
    ''' </summary>
    Public Function Read(ByVal InputFileName As String) As Boolean
        Dim Params() As String
        Dim InputData As String
        Dim Delimiter As String
        Dim ErrorCount As Integer = 0
        Dim InputCheck As Integer
        Delimiter = ","
        Dim [continue] As Boolean

        Dim Errormsg As String
        Dim MsgReply As MsgBoxResult
        Dim VarName As String
        Dim VarVal = ""
        VarName = ""

        'Read the text file
        InputData = IO.File.ReadAllText(InputFileName)

        'Convert the end of line character to a single type because VB and C end line with other character 
        InputData = InputData.Replace(vbLf, "")


        'Split the file content according to the delimiter 13 which is
        'the code of an end of line in the text file. Then put the
        'information into an array of string where each elemet represents
        'an input line finishing with ! (except for the first one which is.
        'an empty line) 
        Params = InputData.Split(CChar(vbCr))

        'Start reading the data file until the end is reached or greater than 3 syntax errors are found
        InputCheck = 0
        ' RowIndex restarts so the codes from this file fill the grid from row 0.
        RowIndex = 0

        ' Removing LF and splitting on CR turns "A" CRLF "B" into the two lines "A" and "B"; the
        ' loop then moves one line on after each ParseInpData call.
        While InputCheck < Params.Length
            If ParseInpData(Params, InputCheck, VarName, VarVal, Delimiter) Then
                ' Blank values are skipped, so a name with an empty value keeps the form's current
                ' setting.
                If Len(Microsoft.VisualBasic.Trim(VarVal)) <> 0 Then
                    If Not AssignVar(VarName, VarVal) Then
                        Return False
                    End If
                End If
            Else
                ErrorCount = ErrorCount + 1
            End If
            InputCheck = InputCheck + 1

            'Limit the # of errors that are displayed to the user
            If ErrorCount > 3 Then
                ' The check runs after every line, so the prompt comes on the fourth failure, and
                ' after Yes resets the count, again after four more.
                Errormsg = "There have been more than 3 errors in the Input File " & InputFileName & ".  Input file may not be a CALMET control file.  Do wish to continue reading the file?"
                MsgReply = MsgBox(Errormsg, MsgBoxStyle.YesNo, AppName)
                If MsgReply = MsgBoxResult.Yes Then
                    ErrorCount = 0
                    [continue] = True
                Else
                    [continue] = False
                    Exit While
                End If
            End If
        End While

        ' Built only after every line is read; the six date parts, including any kept from an
        ' earlier read, must form valid dates by now or New Date throws.
        StartDateBox.Value = New Date(ProcPeriodStartYear, ProcPeriodStartMonth, ProcPeriodStartDay)
        EndDateBox.Value = New Date(ProcPeriodEndYear, ProcPeriodEndMonth, ProcPeriodEndDay)

        Return True

    End Function

   ''' <summary>
   ''' Maps one parsed name to the form: file names to their boxes, LCFILES to the case buttons,
   ''' date parts to the fields Read combines later, ICODE to a mode button, NSTA to the grid size
   ''' and each IDSTATE or IDSTN to the next grid row. Unknown names or an ICODE outside 1 to 3
   ''' return False, which makes Read stop.
   ''' </summary>
   Private Function AssignVar(ByVal VarName As String, ByVal VarVal As Object) As Boolean


      'Assign values to the appropriate field in the form

      Select Case Microsoft.VisualBasic.Trim(VarName)

         Case "PRECDAT"
            DataOutputFileBox.Text = Microsoft.VisualBasic.Trim(CStr(VarVal))

         Case "RUNLST"
            ListOutputFile.Text = Microsoft.VisualBasic.Trim(CStr(VarVal))

         Case "LCFILES"
            ' The No button follows LCFILES and Yes is set to its opposite, so the pair always
            ' ends opposite.
            ConvertToUpperCaseButtonNo.Checked = ConvStringToBool(CStr(VarVal))
            ConvertToUpperCaseButtonYes.Checked = Not ConvertToUpperCaseButtonNo.Checked

         Case "IBYR"
            ProcPeriodStartYear = CInt(VarVal)

         Case "IBMO"
            ProcPeriodStartMonth = CInt(VarVal)

         Case "IBDY"
            ProcPeriodStartDay = CInt(VarVal)

         Case "IEYR"
            ProcPeriodEndYear = CInt(VarVal)

         Case "IEMO"
            ProcPeriodEndMonth = CInt(VarVal)

         Case "IEDY"
            ProcPeriodEndDay = CInt(VarVal)

         ' Checking a mode button raises its CheckedChanged handler, which enables or disables the
         ' grid and relabels the column.
         Case "ICODE"
            If CInt(VarVal) = 1 Then
               ExtractAllStationsInStatesButton.Checked = True
            ElseIf CInt(VarVal) = 2 Then
               ExtractSpecifiedStationsButton.Checked = True
            ElseIf CInt(VarVal) = 3 Then
               ExtractAllStationsInFileButton.Checked = True
            Else
               Return False
            End If

         ' NSTA clears the grid and adds that many rows, so it must come before the codes that
         ' fill them: NSTA = 2 adds two rows, then the first IDSTATE fills row 0 and the next one
         ' row 1. With NSTA 0 the grid is only cleared.
         Case "NSTA"
            'initialize the data grid view
            StationsCodesList.Rows.Clear()
            If CInt(VarVal) > 0 Then StationsCodesList.Rows.Add(CInt(VarVal))

         Case "IDSTATE"
            ' CInt turns a code such as 04 into 4, so leading zeros are kept neither in the grid
            ' nor in a later save.
            StationsCodesList.Item(0, RowIndex).Value = CInt(VarVal)
            RowIndex += 1

         Case "IDSTN"
            StationsCodesList.Item(0, RowIndex).Value = CInt(VarVal)
            RowIndex += 1
         Case Else
            Return False
      End Select

      Return True

   End Function
#End Region

#Region "Date changed events sub"

    Private Sub EndDateBox_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EndDateBox.ValueChanged
        ' Keeps the end day-of-year label in step with the picker; sender is the picker that
        ' raised the event.
        JulianDayEnd.Text = CType(sender, DateTimePicker).Value.DayOfYear
    End Sub

    Private Sub StartDateBox_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartDateBox.ValueChanged
        JulianDayStart.Text = CType(sender, DateTimePicker).Value.DayOfYear
    End Sub

#End Region

End Class
