' Holds the settings for one PMERGE run and moves them between a CALPRO config object and the
' PMERGE.INP control file. Initialise must run first: it keeps the config object, finds the
' working directory, executable and parameter file from config entries or the application folder,
' and sets default dates and flags. Read then overlays values from a control file by handing each
' keyword to AssignVar through ReadKeywords, and builds the start and end dates only once every
' line is read. Save writes the settings back as the full control-file text, and
' UpdateCALPROConfig pushes the paths into the config object and reports write failures.
Option Strict Off
Option Explicit On

Imports System.IO
Imports Microsoft.Win32

Public Class AppParamsInfo
    '=======================================================
    Public ParamsEdited As Boolean
    ''' <summary>
    ''' Set to "Untitled" by Initialise; Read and Save leave it unchanged.
    ''' </summary>
    Public ControlFile As String '  PMERGE.INP 
    ''' <summary>
    ''' Kept without a trailing backslash so that the "\" &amp; name joins below do not double the
    ''' separator.
    ''' </summary>
    Public WorkingDirectory As String
    Public ExecutableFile As String 'C:\Precip\pmerge.exe 
    ''' <summary>
    ''' Empty when neither the config entry nor params.pmg in the application folder exists.
    ''' </summary>
    Public ParameterFile As String
    ''' <summary>
    ''' Written as PRECDAT exactly as stored, with no short-path conversion.
    ''' </summary>
    Public DataOutputFile As String
    Public ListOutputFile As String
    ''' <summary>
    ''' Written as IOPACK = 1 when True and 0 when False; only the value 1 read back sets it True.
    ''' </summary>
    Public IsFilePacked As Boolean
    ''' <summary>
    ''' True maps to IOFORM = 2 and False to IOFORM = 1, so 1 means unformatted.
    ''' </summary>
    Public IsFileFormatted As Boolean
    Public TextEditor As String
    Public ConvertFileNameToLowerCase As Boolean
    ''' <summary>
    ''' Save writes only its year, month and day; hour and seconds come from ProcPeriodStartTime.
    ''' </summary>
    Public ProcPeriodStartDate As Date
    ''' <summary>
    ''' Holds IBYR, IBMO and IBDY while Read runs, because those keys arrive on separate lines and a
    ''' DateTime can be built only once all three are known.
    ''' </summary>
    Private ProcPeriodStartYear As Integer
    Private ProcPeriodStartMonth As Integer
    Private ProcPeriodStartDay As Integer
    ''' <summary>
    ''' IBSEC is split into Min and sec on reading, and Save writes back Min * 60 + sec.
    ''' </summary>
    Public ProcPeriodStartTime As Time 'ex 14:30:00 PM (if the user has chosen PM)
    ''' <summary>
    ''' Save writes only its year, month and day; hour and seconds come from ProcPeriodEndTime.
    ''' </summary>
    Public ProcPeriodEndDate As Date
    ''' <summary>
    ''' Holds IEYR, IEMO and IEDY until Read has seen the whole file.
    ''' </summary>
    Private ProcPeriodEndYear As Integer
    Private ProcPeriodEndMonth As Integer
    Private ProcPeriodEndDay As Integer
    Public ProcPeriodEndTime As Time 'ex 14:30:00 PM (if the user has chosen PM)
    ''' <summary>
    ''' Day of the year, recomputed from the dates in Initialise and Read and never written by Save.
    ''' </summary>
    Public JulianDayStart As Integer
    Public JulianDayEnd As Integer
    ''' <summary>
    ''' Stays -1 until ABTZ is read; Save indexes Utils.TimeZone with it to build the ABTZ value.
    ''' </summary>
    Public TimeZoneIndex As Integer
    '----------------
    Public IsPrevDatUsed As Boolean
    Public PrevDatName As String
    Public IsPrevDatFormatted As Boolean
    ''' <summary>
    ''' Sized by NBSTN and filled by IBSTN lines in file order.
    ''' </summary>
    Public PrevStationsName() As String '*20
    ''' <summary>
    ''' Parallel to PrevStationsName; Save writes an IBSTN line only for entries set True.
    ''' </summary>
    Public PrevStationsSelected() As Boolean
    ''' <summary>
    ''' Set directly from NBSTN, not counted from IBSTN lines; Save writes it as NBSTN only when
    ''' IsPrevDatUsed.
    ''' </summary>
    Public PrevStationsSelectedCount As Integer
    '----------------
    Public StationsFileType As Integer 'Not formatted, formatted, ...
    ''' <summary>
    ''' Sized by NPF; Save writes its Length back as NPF, so the count always matches the groups
    ''' written.
    ''' </summary>
    Public StationsInfoList() As StationInfo
    Public MaxHoursAccepted As String 'Certainly not Byte to keep the same info as the text file
    '----------------
    Private IndexStationFileName As Integer 'Index used to parse the file PMERGE.INP
    ''' <summary>
    ''' Next slot in PrevStationsName for an IBSTN line.
    ''' </summary>
    Private IndexPrevStationName As Integer 'Index used to parse the file PMERGE.INP
    ''' <summary>
    ''' The config object given to Initialise; UpdateCALPROConfig writes through it.
    ''' </summary>
    Private ConfigFileCopy As ConfigFileInfo
    '-----------------------------------------------------
    Public Sub Initialise(ByVal configFile As ConfigFileInfo)
        Dim ApplDirPath As String
        ' Fallback folder for the working directory, executable, parameter file and list file.
        ApplDirPath = My.Application.Info.DirectoryPath   ' C:\Program Files\Precip directory
        ParamsEdited = False
        ConfigFileCopy = configFile
        ConvertFileNameToLowerCase = True
        ControlFile = "Untitled"
        '-----------------------------
        If configFile.WorkDir <> "" Then
            WorkingDirectory = configFile.WorkDir 'ex: C:/Precip
        Else
            WorkingDirectory = ApplDirPath 'Or it does not like the / or the program does not know what to put to run MAKEGEO and run it on the right folder
        End If
        ' Only one trailing backslash is removed, e.g. "C:\Precip\" becomes "C:\Precip".
        If Right(Trim(WorkingDirectory), 1) = "\" Then
            WorkingDirectory = Left(Trim(WorkingDirectory), Len(WorkingDirectory) - 1)
        End If
        '-----------------------------
        If File.Exists(configFile.Find(AppName() & "_EXE")) Then
            ExecutableFile = configFile.Find(AppName() & "_EXE") 'C:\Precip\Pmerge.exe
        ElseIf File.Exists(ApplDirPath & "\" & AppName() & ".exe") Then
            ExecutableFile = ApplDirPath & "\" & AppName() & ".exe"
        Else
            ExecutableFile = ""
        End If
        ' Same lookup order as the executable: config entry, then params.pmg beside the
        ' application, then empty.
        If File.Exists(configFile.Find(AppName() & "_PARAM")) Then
            ParameterFile = configFile.Find(AppName() & "_PARAM")
        ElseIf File.Exists(ApplDirPath & "\params.pmg") Then
            ParameterFile = ApplDirPath & "\params.pmg"
        Else
            ParameterFile = ""
        End If
        '-----------------------------
        If WorkingDirectory <> "" Then
            ' The list file defaults to AppName() & ".lst" inside the working directory.
            ListOutputFile = WorkingDirectory & "\" & AppName() & ".lst"
        Else
            ListOutputFile = ApplDirPath & "\" & AppName() & ".lst"
        End If
        ' A bare relative name, with no folder attached.
        DataOutputFile = "precip.dat"
        '-----------------------------
        IsFileFormatted = True
        IsFilePacked = False
        ' -1 marks that no time zone has been chosen yet.
        TimeZoneIndex = -1
        MaxHoursAccepted = "6"
        TextEditor = configFile.TxtEditor
        '-----------------------------
        ProcPeriodStartDate = Date.Now
        ProcPeriodEndDate = ProcPeriodStartDate.AddDays(1)
        ProcPeriodStartTime = ProcPeriodStartTime.CTime(0, 0, 0)
        ProcPeriodEndTime = ProcPeriodEndTime.CTime(0, 0, 0)
        '-----------------------------
        JulianDayStart = ProcPeriodStartDate.DayOfYear
        JulianDayEnd = ProcPeriodEndDate.DayOfYear
        '-----------------------------
        IsPrevDatUsed = False
        IsPrevDatFormatted = True
        PrevStationsSelectedCount = 0
        ' Zero-length arrays, so Length is 0 and the station loops in Save write nothing.
        ReDim StationsInfoList(-1)
        ReDim PrevStationsName(-1)
    End Sub
    ''' <summary>
    ''' If a period key is missing from the file, its field keeps its earlier value (0 on a new
    ''' object), and a 0 month or day makes this constructor throw ArgumentOutOfRangeException.
    ''' </summary>
    Private Function ConvYearMonthDayIntoDate(ByVal Year As Integer, ByVal Month As Integer, ByVal Day As Integer) As DateTime
        Dim ConvertedDate As DateTime
        ConvertedDate = New DateTime(Year, Month, Day)
        Return ConvertedDate
    End Function
    ''' <summary>
    ''' Copies the working directory, executable and parameter paths into the config object, asks it
    ''' to save, and returns False after showing a message if the write fails.
    ''' </summary>
    Public Function UpdateCALPROConfig() As Boolean
        Dim result As Boolean
        ConfigFileCopy.WorkDir = WorkingDirectory
        ' All three values are set before Update is called, so one save writes them together.
        ConfigFileCopy.Replace(AppName() & "_EXE", ExecutableFile)
        ConfigFileCopy.Replace(AppName() & "_PARAM", ParameterFile)
        ConfigFileCopy.Update()
        If ConfigFileCopy.IsWriteOk = False Then
            ' Shows the config object's own error text when it has one, otherwise a generic
            ' message.
            If ConfigFileCopy.ErrorMessage <> "" Then
                MsgBox(ConfigFileCopy.ErrorMessage, vbExclamation)
                result = False
            Else
                MsgBox("Problem while writting the CALPRO config file", vbExclamation)
                result = False
            End If
        Else
            result = True
        End If
        ' Returns True only when IsWriteOk is set after Update.
        UpdateCALPROConfig = result
    End Function
    '-----------------------------------------------------
    ''' <summary>
    ''' Loads a control file over the defaults of Initialise. The period's year, month and day come
    ''' as separate keys and become the dates once the whole file is read. It returns False when a
    ''' key cannot be assigned; after more than 3 lines that cannot be parsed the user may stop.
    ''' </summary>
    Public Function Read(ByVal FileName As String) As Boolean
        ' Reset so that a second Read on the same object fills the station lists again from index
        ' 0.
        IndexStationFileName = 0
        IndexPrevStationName = 0
        ' Removing LF and splitting on CR gives one entry per line for CRLF and CR-only files;
        ' each keyword is handed to AssignVar.
        If Not ReadKeywords(File.ReadAllText(FileName).Replace(vbLf, "").Split(CChar(vbCr)), 0, FileName, AddressOf AssignVar, True) Then Return False

        ' Built only after every key is read. For example, IBYR = 2010, IBMO = 3 and IBDY = 1 give
        ' 1 March 2010, and JulianDayStart = 31 + 28 + 1 = 60.
        ProcPeriodStartDate = ConvYearMonthDayIntoDate(ProcPeriodStartYear, ProcPeriodStartMonth, ProcPeriodStartDay)
        ProcPeriodEndDate = ConvYearMonthDayIntoDate(ProcPeriodEndYear, ProcPeriodEndMonth, ProcPeriodEndDay)
        JulianDayStart = ProcPeriodStartDate.DayOfYear
        JulianDayEnd = ProcPeriodEndDate.DayOfYear
        Return True
    End Function
    ''' <summary>
    ''' Maps one trimmed keyword name to its field. It returns False for any unlisted name and for
    ''' IFSTN or ASTZ that come before a STNFIL, and True otherwise.
    ''' </summary>
    Private Function AssignVar(ByVal VarName As String, ByVal VarVal As Object) As Boolean
        Select Case Trim(VarName)
            Case Is = "PREVDAT"
                ' The PREVDAT path is stored, but whether it is used comes only from LPREV.
                PrevDatName = Trim(VarVal)
            Case Is = "PRECDAT"
                DataOutputFile = Trim(VarVal)
            Case Is = "RUNLST"
                ListOutputFile = Trim(VarVal)
            Case Is = "LCFILES"
                ConvertFileNameToLowerCase = ConvStringToBool(VarVal)
                '--------------------------------------------------------
            Case Is = "IBYR"
                ' Year, month and day are held apart here; Read builds the date after the whole
                ' file is read.
                ProcPeriodStartYear = CInt(VarVal)
            Case Is = "IBMO"
                ProcPeriodStartMonth = CInt(VarVal)
            Case Is = "IBDY"
                ProcPeriodStartDay = CInt(VarVal)
            Case Is = "IBHR"
                ProcPeriodStartTime.Hour = CInt(VarVal)
            Case Is = "IBSEC"
                ' IBSEC is a total number of seconds, split into the Min and sec parts of the
                ' time.
                ConvSecIntoMinAndSec(CInt(VarVal), ProcPeriodStartTime.sec, ProcPeriodStartTime.Min)
            Case Is = "IEYR"
                ProcPeriodEndYear = CInt(VarVal)
            Case Is = "IEMO"
                ProcPeriodEndMonth = CInt(VarVal)
            Case Is = "IEDY"
                ProcPeriodEndDay = CInt(VarVal)
            Case Is = "IEHR"
                ProcPeriodEndTime.Hour = CInt(VarVal)
            Case Is = "IESEC"
                ConvSecIntoMinAndSec(CInt(VarVal), ProcPeriodEndTime.sec, ProcPeriodEndTime.Min)
                '--------------------------------------------------------
            Case Is = "NPF"
                ' Preserve keeps the entries already filled. NPF = 3 gives indexes 0 to 2; NPF = 0
                ' gives an empty array.
                ReDim Preserve StationsInfoList(CInt(VarVal) - 1)
            Case Is = "STNFIL"
                ' Each STNFIL takes the next slot, so a fourth STNFIL after NPF = 3 falls outside
                ' the array.
                StationsInfoList(IndexStationFileName).FileName = CStr(VarVal)
                IndexStationFileName = IndexStationFileName + 1
            Case Is = "IFSTN"
                ' IFSTN belongs to the most recent STNFIL; with none read yet there is no entry to
                ' fill.
                If IndexStationFileName <> 0 Then
                    StationsInfoList(IndexStationFileName - 1).Number = CStr(VarVal)
                Else
                    MessageBox.Show("Unable to read field " & VarName & " from input file", AppName())
                    Return False
                End If
            Case Is = "ASTZ"
                If IndexStationFileName <> 0 Then
                    StationsInfoList(IndexStationFileName - 1).TimeZone = CStr(VarVal)
                Else
                    MessageBox.Show("Unable to read field " & VarName & " from input file", AppName())
                    Return False
                End If
            Case Is = "ABTZ"
                ' Only the index is kept; Save rebuilds the ABTZ text from it.
                TimeZoneIndex = GetTimeZoneIndex(VarVal)
            Case Is = "MAXAP"
                MaxHoursAccepted = CStr(VarVal)
                '--------------------------------------------------------
            Case Is = "LPREV"
                IsPrevDatUsed = ConvStringToBool(VarVal)
            Case Is = "NBSTN"
                ' Both parallel arrays get the same size, e.g. NBSTN = 2 gives indexes 0 and 1.
                ReDim Preserve PrevStationsName(CInt(VarVal) - 1)
                ReDim Preserve PrevStationsSelected(CInt(VarVal) - 1)
                PrevStationsSelectedCount = CInt(VarVal)
            Case Is = "IPFORM"
                ' Only 1 means unformatted; any other value, including 2, sets formatted.
                If VarVal = 1 Then
                    IsPrevDatFormatted = False
                Else
                    IsPrevDatFormatted = True
                End If
                '--------------------------------------------------------
            Case Is = "IOFORM"
                ' Same rule as IPFORM: 1 is unformatted, anything else formatted.
                If VarVal = 1 Then
                    IsFileFormatted = False
                Else
                    IsFileFormatted = True
                End If
            Case Is = "IOPACK"
                ' Only 1 sets packed; any other value clears it.
                If VarVal = 1 Then
                    IsFilePacked = True
                Else
                    IsFilePacked = False
                End If
                '--------------------------------------------------------
            Case Is = "LPCALC"
            ' Converts the 1-based JDAT code to 0-based, e.g. JDAT = 2 becomes StationsFileType =
            ' 1.
            Case Is = "JDAT" 'precip file format 'Note: IFORMA should appear before JDAT (in cal-pro code)
                StationsFileType = CInt(VarVal) - 1
            Case Is = "IBSTN"
                ' Each IBSTN fills the next previous station, in file order.
                PrevStationsName(IndexPrevStationName) = CStr(VarVal)
                ' Stations read from the file start out selected, so Save writes them back.
                PrevStationsSelected(IndexPrevStationName) = True
                IndexPrevStationName += 1
                '--------------------------------------------------------
            Case Is = "IHUSWO"
                'var not been set in CALRUN.RUN
            Case Else
                ' An unknown keyword makes the assignment fail.
                Return False
        End Select
        Return True
    End Function
    ''' <summary>
    ''' Turns a flag into the "T"/"F" form used by logical keys such as LCFILES.
    ''' </summary>
    Private Function ConvBool(ByVal b As Boolean) As String
        If b = True Then
            ConvBool = "T"
        Else
            ConvBool = "F"
        End If
    End Function
    ''' <summary>
    ''' Returns "1" or "0" as text, since the function's type is String.
    ''' </summary>
    Private Function ConvBoolToIntValue(ByVal b As Boolean) As String
        If b = True Then
            ConvBoolToIntValue = 1
        Else
            ConvBoolToIntValue = 0
        End If
    End Function
    ''' <summary>
    ''' Appends s2 plus CR LF to s1 in place; Save builds the whole file with it.
    ''' </summary>
    Private Sub AddLineTo(ByRef s1 As String, ByVal s2 As String)
        Dim StrEndOfLine As String
        StrEndOfLine = Chr(13) & Chr(10)
        s1 = s1 & s2 & StrEndOfLine
    End Sub
    ''' <summary>
    ''' Builds the whole control file in memory as one string and writes it in a single call at the
    ''' end.
    ''' </summary>
    Public Sub Save(ByVal filename As String) 'Write PMERGE.INP
        Dim s As String
        Dim X As Integer
        Dim StationsFilesName As String
        ' Wait cursor while the text is built; it is reset after the write, even when the write
        ' fails.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        'file content
        s = ""
        AddLineTo(s, "PMERGE.INP      2.1             Hour Start and End Times with Seconds")
        AddLineTo(s, "-------------------------------------------------------------------------------")
        AddLineTo(s, " ")
        AddLineTo(s, "                     PMERGE PROCESSOR CONTROL FILE")
        AddLineTo(s, "                 --------------------------------------")
        AddLineTo(s, " ")
        AddLineTo(s, "    CALMET accepts data for a number of precipitation stations in a")
        AddLineTo(s, "    single PRECIP.DAT file.  PMERGE creates this file from several")
        AddLineTo(s, "    single-station files with precipitation event data.  Use PMERGE")
        AddLineTo(s, "    one or more times to build the PRECIP.DAT file.")
        AddLineTo(s, "-------------------------------------------------------------------------------")
        AddLineTo(s, " ")
        AddLineTo(s, "INPUT GROUP: 0 -- Input and Output File Names")
        AddLineTo(s, "-----------------------------------------------------")
        AddLineTo(s, " ")
        AddLineTo(s, "--------------")
        AddLineTo(s, "Subgroup (0a)")
        AddLineTo(s, "--------------")
        AddLineTo(s, " ")
        AddLineTo(s, "    Number of formatted Precipitation Station files provided")
        AddLineTo(s, "    in Subgroup 0b.  Up to MXPF are allowed in 1 application,")
        AddLineTo(s, "    although this may be limited by your operating system.")
        AddLineTo(s, "    MXPF is set in the code, which needs to be  recompiled if another value is needed.")
        ' NPF is the list length, matching the number of STNFIL groups written below.
        AddLineTo(s, "    (NPF)          No Default         ! NPF = " & CStr(StationsInfoList.Length) & "    !")
        AddLineTo(s, " ")
        AddLineTo(s, "Other Input and Output Files:")
        AddLineTo(s, "-----------------------------")
        AddLineTo(s, " ")
        AddLineTo(s, "Default Name  Type          File Name")
        AddLineTo(s, "------------  ----          ---------")
        ' When no previous file is used, the PREVDAT line is written between * marks instead of !
        ' with no value.
        If IsPrevDatUsed Then
            ' The previous-file path goes through GetShortPathName, while PRECDAT and RUNLST are
            ' written as stored.
            AddLineTo(s, "    PREV.DAT       input    ! PREVDAT = " & GetShortPathName(Trim(PrevDatName), DirectoryPathLength.WindowsXP) & "   !")
        Else
            AddLineTo(s, "    PREV.DAT       input    * PREVDAT = *")
        End If
        AddLineTo(s, "    PRECIP.DAT       output   ! PRECDAT = " & DataOutputFile & "      !")
        AddLineTo(s, "    PMERGE.LST     output   ! RUNLST = " & ListOutputFile & "     !")
        AddLineTo(s, " ")
        AddLineTo(s, " ")
        AddLineTo(s, "    All file names will be converted to lower case if LCFILES = T")
        AddLineTo(s, "    Otherwise, if LCFILES = F, file names will be converted to UPPER CASE")
        If ConvertFileNameToLowerCase Then
            AddLineTo(s, "    (LCFILES)       Default: T       ! LCFILES =  T     !")
        Else
            AddLineTo(s, "    (LCFILES)       Default: T       ! LCFILES =  F     !")
        End If
        AddLineTo(s, "     T = lower case")
        AddLineTo(s, "     F = UPPER CASE")
        AddLineTo(s, "    NOTE: File/path names can be up to 70 characters in length")
        AddLineTo(s, " ")
        AddLineTo(s, "!END!")
        AddLineTo(s, " ")
        AddLineTo(s, "-------------")
        AddLineTo(s, "Subgroup (0b)")
        AddLineTo(s, "-------------")
        AddLineTo(s, " ")
        AddLineTo(s, "     The following NPF formatted Precipitation Station files are processed.")
        AddLineTo(s, "     Enter NPF 3-line groups identifying the file name (STNFIL), the")
        AddLineTo(s, "     station number (IFSTN), and the station time zone (ASTZ) for each,")
        AddLineTo(s, "     followed by a group terminator.")
        AddLineTo(s, " ")
        For X = 0 To StationsInfoList.Length - 1
            ' When GetShortPathName returns an empty string, the stored name is written instead.
            StationsFilesName = GetShortPathName(Trim(StationsInfoList(X).FileName), DirectoryPathLength.WindowsXP) 'ex :"c:/precip/precip.dat
            If StationsFilesName = "" Then
                StationsFilesName = StationsInfoList(X).FileName
            End If
            ' Each station becomes a STNFIL, IFSTN, ASTZ group ending in !END!, in list order.
            AddLineTo(s, "     !STNFIL = " & StationsFilesName & " !")
            AddLineTo(s, "     !IFSTN = " & StationsInfoList(X).Number & "  !")
            AddLineTo(s, "     !ASTZ = " & StationsInfoList(X).TimeZone & "    !   !END!")
            AddLineTo(s, " ")
        Next
        AddLineTo(s, " ")
        AddLineTo(s, "-----------------------------------------------------------------------------")
        AddLineTo(s, "INPUT GROUP: 1 -- Run control parameters")
        AddLineTo(s, "---------------")
        AddLineTo(s, " ")
        AddLineTo(s, "--- Processing Period ---")
        AddLineTo(s, "")
        ' Dates are written as separate year, month and day values, the same keys Read joins back
        ' together.
        AddLineTo(s, "     Starting date:   Year (IBYR) -- No default       ! IBYR  = " & CStr(ProcPeriodStartDate.Year) & "  !")
        AddLineTo(s, "                     Month (IBMO) -- No default       ! IBMO  = " & CStr(ProcPeriodStartDate.Month) & "  !")
        AddLineTo(s, "                       Day (IBDY) -- No default       ! IBDY  = " & CStr(ProcPeriodStartDate.Day) & "  !")
        AddLineTo(s, "                      Hour (IBHR) -- No default       ! IBHR  = " & CStr(ProcPeriodStartTime.Hour) & "  !")
        ' Minutes and seconds are joined into one count, e.g. 1 minute 30 seconds is written as
        ' IBSEC = 90.
        AddLineTo(s, "                    Second (IBSEC) -- No default      ! IBSEC = " & CStr(ProcPeriodStartTime.Min * 60 + ProcPeriodStartTime.sec) & "  !")
        AddLineTo(s, "")
        AddLineTo(s, "     Ending date:     Year (IEYR) -- No default       ! IEYR  = " & CStr(ProcPeriodEndDate.Year) & "  !")
        AddLineTo(s, "                     Month (IEMO) -- No default       ! IEMO  = " & CStr(ProcPeriodEndDate.Month) & "  !")
        AddLineTo(s, "                       Day (IEDY) -- No default       ! IEDY  = " & CStr(ProcPeriodEndDate.Day) & "  !")
        AddLineTo(s, "                      Hour (IEHR) -- No default       ! IEHR  = " & CStr(ProcPeriodEndTime.Hour) & "  !")
        AddLineTo(s, "                    Second (IESEC) -- No default      ! IESEC = " & CStr(ProcPeriodEndTime.Min * 60 + ProcPeriodEndTime.sec) & "  !")
        AddLineTo(s, "")
        AddLineTo(s, " ---------------")
        AddLineTo(s, " ")
        ' ABTZ is built from two pieces of the chosen Utils.TimeZone entry: characters 2 to 7 and
        ' characters 9 to 10.
        AddLineTo(s, "      UTC time zone:   (char*8)   (ABTZ) -- No default   ! ABTZ = " & Mid(Utils.TimeZone(TimeZoneIndex), 2, 6) & Mid(Utils.TimeZone(TimeZoneIndex), 9, 2) & "  !")
        AddLineTo(s, "        PST = UTC-0800, MST = UTC-0700")
        AddLineTo(s, "        CST = UTC-0600, EST = UTC-0500")
        AddLineTo(s, "        GMT = UTC + 0")
        AddLineTo(s, " ")
        AddLineTo(s, "   -----------------------")
        AddLineTo(s, "   NOTE:  Use explicit times in hours and seconds in time zone ABTZ.")
        AddLineTo(s, " ")
        AddLineTo(s, "  --- Processing Options ---")
        AddLineTo(s, " ")
        AddLineTo(s, "      Maximum accumulation period accepted (hrs)")
        AddLineTo(s, "     (MAXAP)                    Default: 6      ! MAXAP = " & MaxHoursAccepted & " !")
        AddLineTo(s, " ")
        AddLineTo(s, " ")
        AddLineTo(s, "   --- File Options ---")
        AddLineTo(s, " ")
        AddLineTo(s, "       Previous PRECIP.DAT file is used in this run?")
        If IsPrevDatUsed = True Then
            AddLineTo(s, "       (LPREV)          No Default        ! LPREV = T    !")
        Else
            AddLineTo(s, "       (LPREV)          No Default        ! LPREV = F    !")
        End If
        AddLineTo(s, "               T = Unformatted PREV.DAT file is used")
        AddLineTo(s, "               F = Previous PRECIP.DAT file is not used")
        AddLineTo(s, " ")
        AddLineTo(s, "       Number of stations to use from previous PRECIP.DAT file")
        ' NBSTN is written from PrevStationsSelectedCount only when the previous file is used, and
        ' 0 otherwise.
        If IsPrevDatUsed Then
            AddLineTo(s, "       (NBSTN)          Default: 0        ! NBSTN = " & PrevStationsSelectedCount.ToString & "        !")
        Else
            AddLineTo(s, "       (NBSTN)          Default: 0        ! NBSTN = 0      !")
        End If
        AddLineTo(s, "             0 = Use ALL stations")
        AddLineTo(s, "            >0 = Use only those NBSTN stations listed in Input Group 2")
        AddLineTo(s, " ")
        AddLineTo(s, "   --- File Formats ---")
        AddLineTo(s, " ")
        AddLineTo(s, "        Format of output PRECIP.DAT FILE")
        ' Mirrors AssignVar: formatted is written as 2 and unformatted as 1.
        If IsFileFormatted Then
            AddLineTo(s, "       (IOFORM)          Default: 2        ! IOFORM = 2       !")
        Else
            AddLineTo(s, "       (IOFORM)          Default: 2        ! IOFORM = 1       !")
        End If
        AddLineTo(s, "             1 = Unformatted")
        AddLineTo(s, "             2 = Formatted")
        If IsFilePacked Then
            AddLineTo(s, "       (IOPACK)          Default: 0        ! IOPACK = 1       !")
        Else
            AddLineTo(s, "       (IOPACK)          Default: 0        ! IOPACK = 0       !")
        End If
        AddLineTo(s, "     0 = NOT packed")
        AddLineTo(s, "     1 = Packed (used only if IOFORM = 1)")
        AddLineTo(s, " ")
        AddLineTo(s, "       Format of previous PRECIP.DAT file")
        ' IPFORM is written between * marks when no previous file is used.
        If IsPrevDatUsed Then
            If IsPrevDatFormatted Then
                AddLineTo(s, "       (IPFORM)          Default: 2        ! IPFORM = 2       !")
            Else
                AddLineTo(s, "       (IPFORM)          Default: 2        ! IPFORM = 1       !")
            End If
        Else
            AddLineTo(s, "       (IPFORM)          Default: 2        * IPFORM = 2       *")
        End If
        AddLineTo(s, "             1 = Unformatted")
        AddLineTo(s, "             2 = Formatted")
        AddLineTo(s, " ")
        AddLineTo(s, "!END!")
        AddLineTo(s, " ")
        AddLineTo(s, "-----------------------------------------------------------------------------")
        AddLineTo(s, "INPUT GROUP: 2 -- Stations used from previous PRECIP.DAT file")
        AddLineTo(s, "---------------")
        AddLineTo(s, " ")
        AddLineTo(s, "   Data for the following NBSTN stations in the previous PRECIP.DAT")
        AddLineTo(s, "   file identified as PREV.DAT are transferred to the new PRECIP.DAT")
        AddLineTo(s, "   file created in this run.  Enter NBSTN lines identifying the")
        AddLineTo(s, "   station number (IBSTN) for each, followed by a group terminator.")
        AddLineTo(s, "   This Input Group is used only if LPREV=T and NBSTN>0.  All stations")
        AddLineTo(s, "   from a previous PRECIP.DAT file are transferred to the new")
        AddLineTo(s, "   PRECIP.DAT file if NBSTN=0.")
        ' Only selected previous stations get an IBSTN line, each with its own !END!.
        For X = 0 To PrevStationsName.Length - 1
            If PrevStationsSelected(X) Then
                AddLineTo(s, "    ! IBSTN = " & PrevStationsName(X) & "!   !END!")
            End If
        Next
        AddLineTo(s, " ")
        AddLineTo(s, "   -----------------------")
        AddLineTo(s, "   Each line is treated as a separate input subgroup and therefore")
        AddLineTo(s, "   must end with an input group terminator.")
        AddLineTo(s, " ")

        'write the file
        Try
            ' A write error is shown to the user and not returned; the caller cannot tell that the
            ' save failed.
            IO.File.WriteAllText(filename, s)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        'reset user interface
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub
End Class
