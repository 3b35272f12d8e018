''' <summary>
''' Holds the settings of one merge run: the input and output file names, the processing period, the
''' station lists and the format flags. Initialise fills in defaults for a new run and keeps the
''' configuration object that UpdateCALPROConfig later writes back, so it must be called first. Read
''' loads a keyword control file by handing AssignVar to ReadKeywords, then turns the buffered year,
''' month and day parts into dates. Save does the reverse and writes the full annotated control file
''' from the current fields, mapping booleans to T/F or numeric codes. Station detail keys in a file
''' must follow the SFCMET entry they belong to, and NFF and NBSTN must come before the entries they
''' size.
''' </summary>
Public Class AppParamsInfo
    Public ParamsEdited As Boolean  ' TRUE if params has already been modified since last save
    Public ControlFile As String
    Public WorkingDirectory As String
    ''' <summary>
    ''' Initialise fills both paths from configuration entries named after AppName() with "_EXE" and
    ''' "_PARAM" when those files exist, else from files beside the application, else leaves them
    ''' empty.
    ''' </summary>
    Public ExecutableFile, ParameterFile As String  'SMERGE.EXE and PARAMS.SMG files
    Public DataOutputFile As String ' e.g. SURF.DAT
    Public ListOutputFile As String ' e.g. SMERGE.LST
    Public IsFilePacked As Boolean ' If TRUE SURF.DAT file paked
    Public IsFileFormatted As Boolean ' If TRUE SURF.DAT file formatted
    Public TextEditor As String
    Public ConvertFileNameToLowerCase As Boolean   '  (TRUE or T for lower case)
    ''' <summary>
    ''' Only the calendar part of the two dates is used when saving; the hour and the seconds are
    ''' kept in the separate Time fields below.
    ''' </summary>
    Public ProcPeriodStartDate As Date
    Public ProcPeriodEndDate As Date
    Public ProcPeriodStartTime As Time
    Public ProcPeriodEndTime As Time
    ''' <summary>
    ''' Day-of-year numbers taken from the dates whenever Initialise or Read sets them, e.g. 1 March
    ''' 2020 gives 61 (31 + 29 + 1).
    ''' </summary>
    Public JulianDayStart As Integer
    Public JulianDayEnd As Integer
    ''' <summary>
    ''' Save looks this index up in Utils.TimeZone, so it must hold a valid position in that list
    ''' before saving.
    ''' </summary>
    Public TimeZoneIndex As Integer ' Index pointing on Utils.TimeZone value
    Public IsPrevSurfDatUsed As Boolean ' If past SURF.DAT file used
    Public PrevSurfDatName As String  ' 'PREV.DAT'
    Public IsPrevSurfDatFormatted As Boolean ' True if PREV.DAT file is formatted
    ''' <summary>
    ''' PrevStationsName and PrevStationsSelected are parallel arrays: position i of each describes
    ''' the same previous station, and NBSTN sizes both together.
    ''' </summary>
    Public PrevStationsName() As String ' Previous station Name (just file name)
    Public PrevStationsSelected() As Boolean ' Corresponding to their selection for merge in SURF.DAT file (TRUE = used)
    Public PrevStationsSelectedCount As Integer ' Number of selected previous stations for SURF.DAT generation
    ''' <summary>
    ''' Zero-based code with no slot for JDAT 4: Read maps JDAT 1-3 to 0-2 and JDAT 5-8 to 3-6, and
    ''' Save maps them back.
    ''' </summary>
    Public StationsFileType As Integer ' One of the value by STATION_TYPE
    ''' <summary>
    ''' Sized by NFF when reading; Save writes NFF as this array's length, so the count and the
    ''' station groups always agree in a saved file.
    ''' </summary>
    Public StationsInfoList() As StationInfo    '[station number, time zone, elevation]
    Private ConfigFileCopy As ConfigFileInfo
    ''' <summary>
    ''' Date parts collected from IBYR/IBMO/IBDY and IEYR/IEMO/IEDY while a file is read, and
    ''' combined into dates only after the whole file is read.
    ''' </summary>
    Private ProcPeriodStartYear, ProcPeriodStartMonth, ProcPeriodStartDay As Integer
    Private ProcPeriodEndYear, ProcPeriodEndMonth, ProcPeriodEndDay As Integer
    ''' <summary>
    ''' Station file and previous station indexes used by AssignVar; Read starts them at 0.
    ''' </summary>
    Private IndexStationFileName, IndexPrevStationName As Integer ' Increased during PRE.INP for CALPRO.PRG
    Public MetricUnitsUsed As Boolean ' 'IHUSWO' true if data read from the source are in metric format
    Public StationPressureCalculated As Boolean ' 'LPCAL' true if the station pressures have been calculated
    ''' <summary>
    ''' Sets defaults for a new untitled run: today to tomorrow at 00:00:00, a formatted unpacked
    ''' output file, no previous output file and empty station lists.
    ''' </summary>
    Public Sub Initialise(configFile As ConfigFileInfo)
        Dim currentPath As String

        ' Folder of the running application; it is the fallback for the working directory, the
        ' executable and the parameter file.
        currentPath = My.Application.Info.DirectoryPath

        ParamsEdited = False
        ConfigFileCopy = configFile
        ConvertFileNameToLowerCase = True
        ControlFile = "Untitled" ' No control file
        If configFile.WorkDir <> "" Then
            WorkingDirectory = configFile.WorkDir
        Else
            WorkingDirectory = currentPath
        End If
        ' Remove the last character if needed as WorkingDirectory can not end with \!
        If Right$(Trim(WorkingDirectory), 1) = "\" Then
            ' Drops one trailing backslash, e.g. "C:\run\" becomes "C:\run", because the paths
            ' below add their own "\" separator.
            WorkingDirectory = Left$(Trim(WorkingDirectory), Len(WorkingDirectory) - 1)
        End If
        ' A configured executable wins only when that file exists; otherwise the one beside the
        ' application is used, and an empty string means none was found.
        If IO.File.Exists(configFile.Find(AppName() & "_EXE")) Then
            ExecutableFile = configFile.Find(AppName() & "_EXE")
        ElseIf IO.File.Exists(currentPath & "\" & AppName() & ".exe") Then
            ExecutableFile = currentPath & "\" & AppName() & ".exe"
        Else
            ExecutableFile = ""
        End If
        ' Same precedence as the executable: a configured file that exists, then params.smg in the
        ' application folder, else empty.
        If IO.File.Exists(configFile.Find(AppName() & "_PARAM")) Then
            ParameterFile = configFile.Find(AppName() & "_PARAM")
        ElseIf IO.File.Exists(currentPath & "\params.smg") Then  ' No parameters file so take default one located in the current working directory
            ParameterFile = currentPath & "\params.smg"
        Else
            ParameterFile = ""
        End If

        ' The list file is named after AppName() and placed in the working directory, e.g.
        ' C:\run\<AppName>.lst.
        If WorkingDirectory <> "" Then ListOutputFile = WorkingDirectory & "\" & AppName() & ".lst" Else ListOutputFile = currentPath & "\" & AppName() & ".lst"
        DataOutputFile = "surf.dat"
        IsFileFormatted = True ' 'IOFORM'
        IsFilePacked = False ' 'IOPACK'

        TimeZoneIndex = -1 ' No time zone selected
        TextEditor = configFile.TxtEditor
        ' Example: started on 31 December of a non-leap year, the period runs to 1 January, giving
        ' JulianDayStart 365 and JulianDayEnd 1.
        ProcPeriodStartDate = Date.Now
        ProcPeriodEndDate = ProcPeriodStartDate.AddDays(1)
        ProcPeriodStartTime = ProcPeriodStartTime.CTime(0, 0, 0)
        ProcPeriodEndTime = ProcPeriodEndTime.CTime(0, 0, 0)
        JulianDayStart = ProcPeriodStartDate.DayOfYear
        JulianDayEnd = ProcPeriodEndDate.DayOfYear
        ' Creating a new params file from SMERGE.INP file with explicit time
        TimeZoneIndex = 0 ' We suppose that UTC +8 is the first line of utils.TimeZone zone (0)

        ' SMERGE.INP file
        ' Initialise here as when modified in GroupC it is set to TRUE in GroupA
        MetricUnitsUsed = False ' 'IHUSWO'

        ' According to group C pressure is calculated by merge and not by calpro
        StationPressureCalculated = False ' 'LPCAL'

        IsPrevSurfDatUsed = False ' SMERGE.INP file - LPREV = F initially
        IsPrevSurfDatFormatted = True
        PrevStationsSelectedCount = 0
        ' The arrays are made empty rather than left as Nothing, so the Length-based loops in Save
        ' run zero times for a new run.
        Array.Resize(StationsInfoList, 0)
        Array.Resize(PrevStationsName, 0)

    End Sub
    ' Convert year, month and day into a date
    Private Function ConvYearMonthDayIntoDate(ByVal Year As Integer, Month As Integer, Day As Integer) As Date
        Dim ProcPeriodDate As Date

        ProcPeriodDate = New Date(Year, Month, Day)
        ConvYearMonthDayIntoDate = ProcPeriodDate

    End Function
    ''' <summary>
    ''' Copies the working directory, executable and parameter paths into the configuration kept
    ''' since Initialise, then writes it. It returns True on success; on failure it shows the
    ''' configuration's own message, or a generic one when that message is empty, and returns False.
    ''' </summary>
    Public Function UpdateCALPROConfig() As Boolean
        ConfigFileCopy.WorkDir = WorkingDirectory
        ConfigFileCopy.Replace(AppName() & "_EXE", ExecutableFile)
        ConfigFileCopy.Replace(AppName() & "_PARAM", ParameterFile)
        ' Update does the write; IsWriteOk is only meaningful after it.
        ConfigFileCopy.Update()
        If Not ConfigFileCopy.IsWriteOk Then
            If ConfigFileCopy.ErrorMessage <> "" Then
                MsgBox(ConfigFileCopy.ErrorMessage, MsgBoxStyle.Exclamation)
            Else
                MsgBox("Problem while writting the CALPRO config file", MsgBoxStyle.Exclamation)
            End If
            Return False
        End If
        UpdateCALPROConfig = True
    End Function
    ''' <summary>
    ''' Loads a control file over the defaults of Initialise. The period's year, month and day come
    ''' as separate keys and become the dates once the whole file is read. It returns False when a
    ''' key cannot be assigned; after more than 3 lines that cannot be parsed the user may stop.
    ''' </summary>
    Public Function Read(ByVal FileName As String) As Boolean
        ' Both counters restart at 0 so that a second Read fills stations from the first slot
        ' again.
        IndexStationFileName = 0
        IndexPrevStationName = 0
        ' Removing LF and splitting on CR gives one entry per line for CRLF or CR-only files. If
        ' ReadKeywords fails, the method returns before the dates are rebuilt, so fields set so
        ' far keep their new values.
        If Not ReadKeywords(IO.File.ReadAllText(FileName).Replace(vbLf, "").Split(CChar(vbCr)), 0, FileName, AddressOf AssignVar, True) Then Return False

        ' The dates are built only after every key is seen, so the order of the year, month and
        ' day keys in the file does not matter.
        ProcPeriodStartDate = ConvYearMonthDayIntoDate(ProcPeriodStartYear, ProcPeriodStartMonth, ProcPeriodStartDay)
        ProcPeriodEndDate = ConvYearMonthDayIntoDate(ProcPeriodEndYear, ProcPeriodEndMonth, ProcPeriodEndDay)
        JulianDayStart = ProcPeriodStartDate.DayOfYear
        JulianDayEnd = ProcPeriodEndDate.DayOfYear
        Return True
    End Function
    ''' <summary>
    ''' Applies one key/value pair to its field and returns True. It returns False for an unknown
    ''' key, and for IFSTN, ASTZ or XELEV when no SFCMET has come before them. VarVal arrives as
    ''' Object and is converted implicitly on each assignment.
    ''' </summary>
    Private Function AssignVar(ByVal VarName As String, ByVal VarVal As Object) As Boolean
        Select Case Trim(VarName)
            Case "PREVDAT"
                PrevSurfDatName = Trim(VarVal)

            Case "SURFDAT"
                DataOutputFile = Trim(VarVal)

            Case "RUNLST"
                ListOutputFile = Trim(VarVal)

            Case "LCFILES"
                ConvertFileNameToLowerCase = ConvStringToBool(VarVal)

            Case "IBYR"
                ProcPeriodStartYear = VarVal

            Case "IBMO"
                ProcPeriodStartMonth = VarVal

            Case "IBDY"
                ProcPeriodStartDay = VarVal

            Case "IBHR"
                ' The hour is stored directly; IBSEC/IESEC give seconds that ConvSecIntoMinAndSec
                ' splits into the Min and sec fields.
                ProcPeriodStartTime.Hour = VarVal

            Case "IBSEC"
                ' Save rebuilds this value as Min * 60 + sec, so for 125 seconds the fields must
                ' hold 2 and 5 to round-trip.
                ConvSecIntoMinAndSec(VarVal, ProcPeriodStartTime.sec, ProcPeriodStartTime.Min)

            Case "IEYR"
                ProcPeriodEndYear = VarVal

            Case "IEMO"
                ProcPeriodEndMonth = VarVal

            Case "IEDY"
                ProcPeriodEndDay = VarVal

            Case "IEHR"
                ProcPeriodEndTime.Hour = VarVal

            Case "IESEC"
                ConvSecIntoMinAndSec(VarVal, ProcPeriodEndTime.sec, ProcPeriodEndTime.Min)

            Case "NFF"
                ' NFF must precede the SFCMET entries, because they fill slots in this array;
                ' Array.Resize keeps any entries already present.
                Array.Resize(StationsInfoList, VarVal)

            Case "SFCMET"
                ' Each SFCMET opens the next station slot; more SFCMET lines than NFF slots raise
                ' IndexOutOfRangeException.
                StationsInfoList(IndexStationFileName).FileName = VarVal
                IndexStationFileName = IndexStationFileName + 1

            Case "IFSTN"
                ' IFSTN, ASTZ and XELEV always update the station opened by the latest SFCMET,
                ' which is slot IndexStationFileName - 1.
                If IndexStationFileName <> 0 Then
                    StationsInfoList(IndexStationFileName - 1).Number = VarVal
                Else
                    MessageBox.Show("Unable to read field " & VarName & " from input file", AppName())
                    Return False
                End If
            Case "ASTZ"
                If IndexStationFileName <> 0 Then
                    StationsInfoList(IndexStationFileName - 1).TimeZone = VarVal
                Else
                    MessageBox.Show("Unable to read field " & VarName & " from input file", AppName())
                    Return False
                End If
            Case "XELEV"
                If IndexStationFileName <> 0 Then
                    StationsInfoList(IndexStationFileName - 1).Elevation = VarVal
                Else
                    MessageBox.Show("Unable to read field " & VarName & " from input file", AppName())
                    Return False
                End If

            Case "ABTZ"
                TimeZoneIndex = GetTimeZoneIndex(VarVal)

            Case "LPREV"
                IsPrevSurfDatUsed = ConvStringToBool(VarVal)

            Case "NBSTN"
                ' Both previous-station arrays are sized together, and the count is taken as given
                ' rather than counted from the IBSTN lines that follow.
                Array.Resize(PrevStationsName, VarVal)
                Array.Resize(PrevStationsSelected, VarVal)
                PrevStationsSelectedCount = VarVal

            Case "INFORM"
                ' Code 1 means unformatted and any other value formatted, matching the 1 or 2 that
                ' Save writes.
                If VarVal = 1 Then IsPrevSurfDatFormatted = False Else IsPrevSurfDatFormatted = True

            Case "IOFORM"
                If VarVal = 1 Then IsFileFormatted = False Else IsFileFormatted = True

            Case "IOPACK"
                ' Only 1 means packed; Save writes 1 or 0.
                If VarVal = 1 Then IsFilePacked = True Else IsFilePacked = False

            Case "JDAT"
                ' Example: JDAT 6 becomes 5 and then 4; JDAT 3 becomes 2 and is not shifted,
                ' because only values above 3 are reduced.
                StationsFileType = VarVal - 1
                If StationsFileType > 3 Then StationsFileType = StationsFileType - 1

            Case "IBSTN"
                ' Each IBSTN fills the next previous station, in file order.
                PrevStationsName(IndexPrevStationName) = VarVal
                ' Every station read from the file is marked selected, so the next Save writes it
                ' back as an IBSTN line.
                PrevStationsSelected(IndexPrevStationName) = True ' Default to TRUE
                IndexPrevStationName += 1

            Case "LPCALC"
                StationPressureCalculated = ConvStringToBool(VarVal)

            ' Save writes metric units as 2 and English units as 1.
            Case "IHUSWO"
                ' Any value other than 2 means English units; CInt throws if the value is not
                ' numeric.
                MetricUnitsUsed = (CInt(VarVal) = 2)

            Case Else
                ' Unknown keys are reported as failures to the caller instead of being ignored.
                Return False
        End Select
        Return True
    End Function
    ''' <summary>
    ''' Gives the T/F spelling the control file uses for logical values.
    ''' </summary>
    Private Function ConvBool(ByVal b As Boolean) As String
        If b = True Then ConvBool = "T" Else ConvBool = "F"
    End Function
    Private Function ConvBoolToIntValue(ByVal b As Boolean) As String
        ' The Integer 1 or 0 is converted implicitly into the String return value.
        If b = True Then ConvBoolToIntValue = 1 Else ConvBoolToIntValue = 0
    End Function
    ''' <summary>
    ''' Appends s2 and a CR LF to s1 in place; Read strips the LF and splits on the CR, so each
    ''' added line comes back as one entry.
    ''' </summary>
    Private Sub AddLineTo(ByRef s1 As String, ByVal s2 As String)
        Dim sOSCrLf As String

        sOSCrLf = ControlChars.CrLf
        s1 = s1 & s2 & sOSCrLf
    End Sub
    ''' <summary>
    ''' Builds the whole file in memory and writes it in one call, showing a wait cursor meanwhile.
    ''' A write error is shown in a message box and not passed on to the caller.
    ''' </summary>
    Public Sub Save(ByVal filename As String)
        Dim s As String = ""
        Dim i, ftype As Integer
        Dim e As Exception = Nothing

        Cursor.Current = Cursors.WaitCursor

        AddLineTo(s, "SMERGE.INP      2.1             Hour Start and End Times with Seconds")
        AddLineTo(s, "-------------------------------------------------------------------------------")
        AddLineTo(s, " ")
        AddLineTo(s, "                     SMERGE PROCESSOR CONTROL FILE")
        AddLineTo(s, "                 --------------------------------------")
        AddLineTo(s, " ")
        AddLineTo(s, "    CALMET accepts data for a number of 'surface meteorology stations'")
        AddLineTo(s, "    in a single SURF.DAT file.  SMERGE creates this file from several")
        AddLineTo(s, "    single-station files of hourly data.  Use SMERGE one or more times")
        AddLineTo(s, "    to build the SURF.DAT file.")
        AddLineTo(s, "-------------------------------------------------------------------------------")
        AddLineTo(s, " ")
        AddLineTo(s, "INPUT GROUP: 0 -- Input and Output File Names")
        AddLineTo(s, "-----------------------------------------------------")
        AddLineTo(s, " ")
        AddLineTo(s, "--------------")
        AddLineTo(s, "Subgroup (0a)")
        AddLineTo(s, "--------------")
        AddLineTo(s, " ")
        AddLineTo(s, "    Number of formatted Surface Station files provided")
        AddLineTo(s, "    in Subgroup 0b.  Up to MXFF are allowed in 1 application,")
        AddLineTo(s, "    although this may be limited by your operating system.")
        AddLineTo(s, "    MXFF is set in PARAMS.SMG, which is compiled into SMERGE.EXE.")
        AddLineTo(s, "    (NFF)          No Default         ! NFF = " & StationsInfoList.Length & "    !")
        AddLineTo(s, " ")
        AddLineTo(s, "Other Input and Output Files:")
        AddLineTo(s, "-----------------------------")
        AddLineTo(s, " ")
        AddLineTo(s, "Default Name  Type          File Name")
        AddLineTo(s, "------------  ----          ---------")
        ' Without a previous output file, the PREVDAT line is written between "*" marks with no
        ' name instead of between "!" marks.
        If IsPrevSurfDatUsed = True Then
            AddLineTo(s, "    PREV.DAT       input    ! PREVDAT = " & GetShortPathName(Trim(PrevSurfDatName), DirectoryPathLength.WindowsXP) & "   !")
        Else
            AddLineTo(s, "    PREV.DAT       input    * PREVDAT = *")
        End If
        AddLineTo(s, "    SURF.DAT       output   ! SURFDAT = " & DataOutputFile & "      !")
        AddLineTo(s, "    SMERGE.LST     output   ! RUNLST = " & ListOutputFile & "     !")
        AddLineTo(s, " ")
        AddLineTo(s, " ")
        AddLineTo(s, "    All file names will be converted to lower case if LCFILES = T")
        AddLineTo(s, "    Otherwise, if LCFILES = F, file names will be converted to UPPER CASE")
        If ConvertFileNameToLowerCase = True Then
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
        AddLineTo(s, "     The following NFF formatted Surface Station files are processed.")
        AddLineTo(s, "     Enter NFF 4-line groups identifying the file name (SFCMET), the")
        AddLineTo(s, "     station number (IFSTN), the station elevation (optional) in meters")
        AddLineTo(s, "     (XELEV), and the time zone of the data (XSTZ) for each file,")
        AddLineTo(s, "     followed by a group terminator.")
        AddLineTo(s, " ")
        AddLineTo(s, "     NOTE:  ASTZ identifies the time zone used in the dataset.  The")
        AddLineTo(s, "     TD3505 and TD9956 data are prepared in UTC time rather than")
        AddLineTo(s, "     local time, so ASTZ = UTC+0000. is expected for these.")
        AddLineTo(s, " ")
        AddLineTo(s, "     The optional station elevation is a default value used to calculate")
        AddLineTo(s, "     a station pressure from altimeter or sea-level pressure if the")
        AddLineTo(s, "     station presure is missing and the station elevation is missing in")
        AddLineTo(s, "     the file.  If XELEV is not assigned a value (i.e., XELEV does not")
        AddLineTo(s, "     appear in this control file), no default elevation is available and")
        AddLineTo(s, "     station pressure remains missing.")
        AddLineTo(s, " ")
        ' Each station group starts with SFCMET, so that reading it back attaches the IFSTN, XELEV
        ' and ASTZ that follow to that station. XELEV is left out when the elevation is not
        ' numeric, e.g. when it is empty.
        For i = 0 To StationsInfoList.Length - 1
            AddLineTo(s, "     !SFCMET = " & GetShortPathName(Trim(StationsInfoList(i).FileName), DirectoryPathLength.WindowsXP) & " !")
            AddLineTo(s, "     !IFSTN = " & StationsInfoList(i).Number & "  !")
            If IsNumeric(StationsInfoList(i).Elevation) Then
                AddLineTo(s, "     !XELEV = " & StationsInfoList(i).Elevation & " !")
            End If
            AddLineTo(s, "     !ASTZ = " & StationsInfoList(i).TimeZone & "    !   !END!")
            AddLineTo(s, " ")
        Next i
        ' We need to re-order as in SMERGE.INP source
        Select Case StationsFileType
            Case Is > 2
                ftype = StationsFileType + 1
            Case Else
                ftype = StationsFileType
        End Select
        AddLineTo(s, " ")
        AddLineTo(s, "-----------------------------------------------------------------------------")
        AddLineTo(s, "INPUT GROUP: 1 -- Run control parameters")
        AddLineTo(s, "---------------")
        AddLineTo(s, " ")
        AddLineTo(s, "--- Processing Period ---")
        AddLineTo(s, "")
        AddLineTo(s, "     Starting date:   Year (IBYR) -- No default       ! IBYR  = " & ProcPeriodStartDate.Year & "  !")

        AddLineTo(s, "                     Month (IBMO) -- No default       ! IBMO  = " & ProcPeriodStartDate.Month & "  !")
        AddLineTo(s, "                       Day (IBDY) -- No default       ! IBDY  = " & ProcPeriodStartDate.Day & "  !")
        AddLineTo(s, "                      Hour (IBHR) -- No default       ! IBHR  = " & ProcPeriodStartTime.Hour & "  !")
        ' The seconds past the hour are rebuilt from minutes and seconds, e.g. Min 30 and sec 15
        ' are written as IBSEC = 1815.
        AddLineTo(s, "                    Second (IBSEC) -- No default      ! IBSEC = " & ProcPeriodStartTime.Min * 60 + ProcPeriodStartTime.sec & "  !")
        AddLineTo(s, "")
        AddLineTo(s, "     Ending date:     Year (IEYR) -- No default       ! IEYR  = " & ProcPeriodEndDate.Year & "  !")

        AddLineTo(s, "                     Month (IEMO) -- No default       ! IEMO  = " & ProcPeriodEndDate.Month & "  !")
        AddLineTo(s, "                       Day (IEDY) -- No default       ! IEDY  = " & ProcPeriodEndDate.Day & "  !")
        AddLineTo(s, "                      Hour (IEHR) -- No default       ! IEHR  = " & ProcPeriodEndTime.Hour & "  !")
        AddLineTo(s, "                    Second (IESEC) -- No default      ! IESEC = " & ProcPeriodEndTime.Min * 60 + ProcPeriodEndTime.sec & "  !")
        AddLineTo(s, "")
        AddLineTo(s, " ---------------")
        AddLineTo(s, " ")
        ' ABTZ joins characters 2 to 7 and 9 to 10 of the selected Utils.TimeZone entry; a
        ' TimeZoneIndex outside that list's range throws here.
        AddLineTo(s, "      UTC time zone:   (char*8)   (ABTZ) -- No default   ! ABTZ = " & Mid(Utils.TimeZone(TimeZoneIndex), 2, 6) & Mid(Utils.TimeZone(TimeZoneIndex), 9, 2) & "  !")
        AddLineTo(s, "        PST = UTC-0800, MST = UTC-0700")
        AddLineTo(s, "        CST = UTC-0600, EST = UTC-0500")
        AddLineTo(s, "        GMT = UTC+0000")
        AddLineTo(s, " ")
        AddLineTo(s, "   -----------------------")
        AddLineTo(s, "   NOTE:  Use explicit times in hours and seconds in time zone ABTZ.")
        AddLineTo(s, " ")
        AddLineTo(s, "   --- File Options ---")
        AddLineTo(s, " ")
        AddLineTo(s, "       Previous SURF.DAT file is used in this run?")
        If IsPrevSurfDatUsed Then
            AddLineTo(s, "       (LPREV)          No Default        ! LPREV = T    !")
        Else
            AddLineTo(s, "       (LPREV)          No Default        ! LPREV = F    !")
        End If
        AddLineTo(s, "               T = Surface data from a previous SURF.DAT file are used")
        AddLineTo(s, "               F = Previous SURF.DAT file is not used")
        AddLineTo(s, " ")
        AddLineTo(s, "       Number of stations to use from previous SURF.DAT file")
        ' NBSTN is the stored count, while the IBSTN lines in group 2 come from the selection
        ' flags; both are written only when a previous output file is used.
        If IsPrevSurfDatUsed Then
            AddLineTo(s, "       (NBSTN)          Default: 0        ! NBSTN = " & PrevStationsSelectedCount.ToString & "        !")
        Else
            AddLineTo(s, "       (NBSTN)          Default: 0        ! NBSTN = 0      !")
        End If
        AddLineTo(s, "             0 = Use ALL stations")
        AddLineTo(s, "            >0 = Use only those NBSTN stations listed in Input Group 2")
        AddLineTo(s, " ")
        AddLineTo(s, "   --- File Formats ---")
        AddLineTo(s, " ")
        AddLineTo(s, "       Format of previous SURF.DAT file")
        AddLineTo(s, "       (Used only if LPREV = T")
        ' INFORM is written as an active "!" entry only when a previous output file is used;
        ' otherwise it is written between "*" marks with the default value.
        If IsPrevSurfDatUsed Then
            If IsPrevSurfDatFormatted Then
                AddLineTo(s, "       (INFORM)          Default: 2        ! INFORM = 2       !")
            Else
                AddLineTo(s, "       (INFORM)          Default: 2        ! INFORM = 1       !")
            End If
        Else
            AddLineTo(s, "       (INFORM)          Default: 2        * INFORM = 2       *")
        End If
        AddLineTo(s, "             1 = Unformatted")
        AddLineTo(s, "             2 = Formatted")
        AddLineTo(s, " ")
        AddLineTo(s, "        Format of output SURF.DAT FILE")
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
        AddLineTo(s, "       Type of ALL Surface Station files in this run")
        ' ftype is zero-based, so adding 1 gives the JDAT code listed just below, e.g. ftype 5
        ' writes JDAT = 6.
        AddLineTo(s, "       (JDAT)            No Default        ! JDAT = " & (ftype + 1) & "    !")
        AddLineTo(s, "            1 = CD144")
        AddLineTo(s, "            2 = NCDC SAMSON")
        AddLineTo(s, "            3 = NCDC HUSWO")
        AddLineTo(s, "            5 = ISHWO")
        AddLineTo(s, "            6 = TD3505")
        AddLineTo(s, "            7 = TD9956 (full DATSAV3)")
        AddLineTo(s, "            8 = GENERIC (.CSV format - see sample_generic.csv)")
        AddLineTo(s, " ")
        AddLineTo(s, "       Format of input HUSWO file")
        AddLineTo(s, "        (Used only if JDAT=3)")
        If MetricUnitsUsed Then
            AddLineTo(s, "        (IHUSWO)                   Default: 1      ! IHUSWO = 2 !")
        Else
            AddLineTo(s, "        (IHUSWO)                   Default: 1      ! IHUSWO = 1 !")
        End If
        AddLineTo(s, "             1 = All data are in English units")
        AddLineTo(s, "             2 = All data are in Metric units")
        AddLineTo(s, " ")
        AddLineTo(s, "       Calculation of station pressure from altimeter or sea level")
        AddLineTo(s, "        pressure?")
        AddLineTo(s, "       (applies to JDAT = 1-3,8; always T for JDAT = 5-7)")
        ' ftype 0 to 3 and 7 are JDAT 1 to 4 and 8, which write the user's flag; all other types
        ' write T, matching the note that JDAT 5-7 always use T.
        If ftype < 4 Or ftype = 7 Then
            AddLineTo(s, "     (LPCALC)                   Default: F     ! LPCALC = " & ConvBool(StationPressureCalculated) & "  !")
        Else
            AddLineTo(s, "     (LPCALC)                   Default: F     ! LPCALC = T  !")
        End If
        AddLineTo(s, "!END!")
        AddLineTo(s, " ")
        AddLineTo(s, "-----------------------------------------------------------------------------")
        AddLineTo(s, "INPUT GROUP: 2 -- Stations used from previous SURF.DAT file")
        AddLineTo(s, "---------------")
        AddLineTo(s, " ")
        AddLineTo(s, "   Data for the following NBSTN stations in the previous SURF.DAT")
        AddLineTo(s, "   file identified as PREV.DAT are transferred to the new SURF.DAT")
        AddLineTo(s, "   file created in this run.  Enter NBSTN lines identifying the")
        AddLineTo(s, "   station number (IBSTN) for each, followed by a group terminator.")
        AddLineTo(s, "   This Input Group is used only if LPREV=T and NBSTN>0.  All stations")
        AddLineTo(s, "   from a previous SURF.DAT file are transferred to the new SURF.DAT")
        AddLineTo(s, "   file if NBSTN=0.")
        ' Only selected previous stations are written, each on its own line with its own
        ' terminator, as the IBSTN handling in AssignVar reads them one per entry.
        If IsPrevSurfDatUsed Then
            For i = 0 To PrevStationsName.Length - 1
                If PrevStationsSelected(i) Then
                    AddLineTo(s, "    ! IBSTN = " & PrevStationsName(i) & "!   !END!")
                End If
            Next i
            AddLineTo(s, " ")
            AddLineTo(s, "   -----------------------")
            AddLineTo(s, "   Each line is treated as a separate input subgroup and therefore")
            AddLineTo(s, "   must end with an input group terminator.")
            AddLineTo(s, " ")
        End If
        ' If the write throws, the message is shown and the method still goes on to restore the
        ' normal cursor.
        Try
            IO.File.WriteAllText(filename, s)
        Catch e
            MsgBox(e.Message)
        End Try
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' With no WorkDir the name is joined to WorkingDirectory with a "\", since that path is kept
    ''' without a trailing backslash. A WorkDir that is given is joined with no separator, so it
    ''' must end with "\", e.g. "C:\run\" &amp; "a.dat".
    ''' </summary>
    Public Function IsFileWithRelPathExist(ByVal FileName As String, Optional WorkDir As String = "") As Boolean
        If WorkDir = "" Then
            IsFileWithRelPathExist = IO.File.Exists(WorkingDirectory & "\" & FileName)
        Else
            IsFileWithRelPathExist = IO.File.Exists(WorkDir & FileName)
        End If
    End Function
End Class
