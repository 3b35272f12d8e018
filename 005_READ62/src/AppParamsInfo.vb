' Holds every setting of a READ62 control file and moves them between three places: defaults, the
' control file text, and a shared configuration. Initialise must run first. It fills defaults from
' the ConfigFileInfo and the application folder, and it keeps that object for UpdateCALPROConfig.
' Read sends each key of a control file through AssignVar. Only after the whole file is read does
' it turn the stored year, month and day parts into dates and day-of-year numbers. Save builds the
' complete control file text from the fields and writes it in one step, with the same key names
' that AssignVar accepts.
Option Strict Off
Option Explicit On


Imports System.IO

Public Class AppParamsInfo
    Public ParamsEdited As Boolean
    Public ControlFile As String
    Public WorkingDirectory As String
    Public ExecutableFile As String
    Public ParameterFile As String
    Public DataOutputFile As String
    Public ListOutputFile As String
    Public TextEditor As String
    Public ConvertFileNameToLowerCase As Boolean
    Public ProcPeriodStartDate As Date
    Public ProcPeriodEndDate As Date
    ''' <summary>
    ''' Hour, Min and sec are set separately. Read and Save never combine them with the dates.
    ''' </summary>
    Public ProcPeriodStartTime As Time
    Public ProcPeriodEndTime As Time
    ''' <summary>
    ''' Day of year (1 to 366), taken from the date only. If the start is 31 Dec of a non-leap year
    ''' and the end is the next day, JulianDayStart is 365 and JulianDayEnd is 1.
    ''' </summary>
    Public JulianDayStart As Integer
    Public JulianDayEnd As Integer
    Public SoundingFileName As String
    Public SoundingFileFormat As Integer
    Public DataOutputFileFormat As Integer
    ''' <summary>
    ''' Kept as text and written into PSTOP exactly as stored; no numeric check is made.
    ''' </summary>
    Public TopPressureLevel As String
    Public SkipLevelforMissingHeight As Boolean
    Public SkipLevelforMissingTemperature As Boolean
    Public SkipLevelforMissingWindDir As Boolean
    Public SkipLevelforMissingWindSpeed As Boolean
    Public AltSoundingFileName As String
    Public AltSoundingFileFormat As Integer
    Public ExtrapolateDataTopPressureLevel As Boolean
    Public AltTopPressureLevel As String
    Public ExtrapolateDataToSurface As Boolean
    Public AltMaximumHeight As String
    ''' <summary>
    ''' Set only by Initialise. UpdateCALPROConfig goes through this field, so calling it before
    ''' Initialise gives a NullReferenceException.
    ''' </summary>
    Private ConfigFileCopy As ConfigFileInfo

    ''' <summary>
    ''' Filled only by AssignVar from IBYR/IBMO/IBDY and IEYR/IEMO/IEDY. A file without one of these
    ''' keys leaves that part at its earlier value (0 at first), and the date Read builds from it
    ''' will fail.
    ''' </summary>
    Private ProcPeriodStartYear As Integer
    Private ProcPeriodStartMonth As Integer
    Private ProcPeriodStartDay As Integer
    Private ProcPeriodEndYear As Integer
    Private ProcPeriodEndMonth As Integer
    Private ProcPeriodEndDay As Integer

    ''' <summary>
    ''' The upper bound 2 gives three flags, indexes 0 to 2, which match the ErrorCheck indexes.
    ''' </summary>
    Public ErrorCheckerEnabled(2) As Boolean

    ''' <summary>
    ''' Sets defaults that Read may later overwrite. Paths come first from the config keys, then
    ''' from the application folder, else they are left empty.
    ''' </summary>
    Public Sub Initialise(ByVal configFile As ConfigFileInfo)
        Dim i As Integer
        Dim CurrentAppPath As String

        CurrentAppPath = My.Application.Info.DirectoryPath

        ParamsEdited = False
        ConfigFileCopy = configFile
        ConvertFileNameToLowerCase = True
        ControlFile = "Untitled"

        ' Looping over the bounds turns on all three checkers, however many the array holds.
        For i = ErrorCheckerEnabled.GetLowerBound(0) To ErrorCheckerEnabled.GetUpperBound(0)
            ErrorCheckerEnabled(i) = True
        Next

        If configFile.WorkDir <> "" Then
            WorkingDirectory = configFile.WorkDir
        Else
            WorkingDirectory = CurrentAppPath
        End If
        ' Drops one trailing backslash so that later "\" joins don't double it. For example,
        ' "C:\run\" becomes "C:\run".
        If Microsoft.VisualBasic.Right(Trim(WorkingDirectory), 1) = "\" Then
            WorkingDirectory = Left(Trim(WorkingDirectory), Len(WorkingDirectory) - 1)
        End If

        ' The configured executable is used only if that file exists; otherwise the executable
        ' beside the running application is tried, and then "".
        If System.IO.File.Exists(configFile.Find(AppName() + "_EXE")) Then
            ExecutableFile = configFile.Find(AppName() + "_EXE")
        Else
            If System.IO.File.Exists(CurrentAppPath & "\" & AppName() & ".exe") Then
                ExecutableFile = CurrentAppPath + "\" + AppName() + ".exe"
            Else
                ExecutableFile = ""
            End If
        End If

        ' Same fallback order as the executable, with params.r62 in the application folder as the
        ' second choice.
        If System.IO.File.Exists(configFile.Find(AppName() + "_PARAM")) Then
            ParameterFile = configFile.Find(AppName() + "_PARAM")
        Else
            If System.IO.File.Exists(CurrentAppPath + "\params.r62") Then
                ParameterFile = CurrentAppPath + "\params.r62"
            Else
                ParameterFile = ""
            End If
        End If

        If WorkingDirectory <> "" Then
            ListOutputFile = WorkingDirectory + "\" + AppName() + ".lst"
        Else
            ListOutputFile = CurrentAppPath + "\" + AppName() + ".lst"
        End If

        ' A bare name, so it is relative to whatever folder READ62 runs in.
        DataOutputFile = "up.dat"
        DataOutputFileFormat = 1
        TextEditor = configFile.TxtEditor
        DataOutputFileFormat = 1

        ' The start is the current date and time of day, and the end is exactly one day later. The
        ' period times are reset separately to 00:00:00.
        ProcPeriodStartDate = Date.Now
        ProcPeriodEndDate = ProcPeriodStartDate.AddDays(1)
        ProcPeriodStartTime = ProcPeriodStartTime.CTime(0, 0, 0)
        ProcPeriodEndTime = ProcPeriodEndTime.CTime(0, 0, 0)

        ' Worked out from the default dates now; Read does this again after loading a file.
        JulianDayStart = ProcPeriodStartDate.DayOfYear
        JulianDayEnd = ProcPeriodEndDate.DayOfYear

        ' All False, which matches the "Default: F" text Save writes for LHT, LTEMP, LWD and LWS.
        SkipLevelforMissingHeight = False
        SkipLevelforMissingTemperature = False
        SkipLevelforMissingWindDir = False
        SkipLevelforMissingWindSpeed = False

        ' Until a format is read or chosen, Save writes this 0 as JDAT.
        SoundingFileFormat = 0
        TopPressureLevel = "500"

        ' 0 makes Save write the SUBDAT line with asterisks and without the file name.
        AltSoundingFileFormat = 0
        AltTopPressureLevel = "850"
        ExtrapolateDataTopPressureLevel = False

        ' Text, written into ZVSFC as stored.
        AltMaximumHeight = "200"
        ExtrapolateDataToSurface = False

    End Sub

    ''' <summary>
    ''' Loads a control file over the defaults of Initialise. The period's year, month and day come
    ''' as separate keys and become the dates once the whole file is read. It returns False when a
    ''' key cannot be assigned; after more than 3 lines that cannot be parsed the user may stop.
    ''' </summary>
    Public Function Read(ByVal FileName As String) As Boolean
        ' Dropping every LF and then splitting on CR gives one entry per line for CRLF files,
        ' which is what Save writes.
        If Not ReadKeywords(File.ReadAllText(FileName).Replace(vbLf, "").Split(CChar(vbCr)), 0, FileName, AddressOf AssignVar, True) Then Return False

        ' Built only after every key is read, because each date needs all three parts, whatever
        ' order they come in. For example, IBYR 2010, IBMO 2 and IBDY 1 give JulianDayStart 32.
        ProcPeriodStartDate = ConvYearMonthDayIntoDate(ProcPeriodStartYear, ProcPeriodStartMonth, ProcPeriodStartDay)
        ProcPeriodEndDate = ConvYearMonthDayIntoDate(ProcPeriodEndYear, ProcPeriodEndMonth, ProcPeriodEndDay)
        JulianDayStart = ProcPeriodStartDate.DayOfYear
        JulianDayEnd = ProcPeriodEndDate.DayOfYear
        Return True
    End Function

    ''' <summary>
    ''' New Date throws ArgumentOutOfRangeException for an impossible combination, such as month 0
    ''' or 31 April. That exception leaves Read without returning a result.
    ''' </summary>
    Private Function ConvYearMonthDayIntoDate(ByVal Year As Integer, ByVal Month As Integer, ByVal Day As Integer) As Date
        Dim d As Date

        d = New Date(Year, Month, Day)
        ConvYearMonthDayIntoDate = d

    End Function

    ''' <summary>
    ''' Writes the working directory and both paths under the same AppName()+"_EXE" and "_PARAM"
    ''' keys that Initialise looks up, so the next Initialise finds them. Returns False and shows a
    ''' message if the config write fails.
    ''' </summary>
    Public Function UpdateCALPROConfig() As Boolean
        ConfigFileCopy.WorkDir = WorkingDirectory
        ConfigFileCopy.Replace(AppName() + "_EXE", ExecutableFile)
        ConfigFileCopy.Replace(AppName() + "_PARAM", ParameterFile)
        ConfigFileCopy.Update()
        ' IsWriteOk is checked after Update, and ErrorMessage is preferred over the generic text
        ' whenever it holds one.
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
    ''' Called once per key found in the control file. The name is trimmed before matching, and an
    ''' unknown name returns False through Case Else. Because Option Strict is Off, values go into
    ''' Integer fields by implicit conversion, so non-numeric text there throws rather than
    ''' returning False.
    ''' </summary>
    Private Function AssignVar(ByVal VarName As String, ByVal VarVal As Object) As Boolean
        Select Case Trim(VarName)
            Case "SURFDAT"
                ' SURFDAT and UPDAT both set DataOutputFile; only this key trims the value. Save
                ' writes it back under UPDAT.
                DataOutputFile = Trim(VarVal)
            Case "RUNLST"
                ListOutputFile = Trim(VarVal)
            Case "LCFILES"
                ConvertFileNameToLowerCase = ConvStringToBool(VarVal)
            Case "IBYR"
                ' Read builds ProcPeriodStartDate and ProcPeriodEndDate from these parts.
                ProcPeriodStartYear = VarVal
            Case "IBMO"
                ProcPeriodStartMonth = VarVal
            Case "IBDY"
                ProcPeriodStartDay = VarVal
            Case "IBHR"
                ' The hour goes straight into the time field, while the seconds key below is split
                ' into Min and sec.
                ProcPeriodStartTime.Hour = VarVal
            Case "IBSEC"
                ' Save rebuilds the count as Min * 60 + sec, so Min 2 and sec 5 are written as
                ' IBSEC 125.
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
            Case "INDAT"
                ' Stored untrimmed; Save trims it before shortening the path.
                SoundingFileName = VarVal
            Case "SUBDAT"
                AltSoundingFileName = VarVal
            Case "UPDAT"
                DataOutputFile = VarVal
            Case "JDAT"
                ' The value is checked before it is assigned, so a rejected value leaves the
                ' previous format in place; 0 is the format not chosen yet. CInt rounds, so "2.4"
                ' passes as 2.
                If IsNumeric(VarVal) Then
                    If (CInt(VarVal) <> 0) And (CInt(VarVal) <> 1) And (CInt(VarVal) <> 2) Then
                        Return False
                    End If
                    SoundingFileFormat = VarVal
                Else
                    Return False
                End If
            Case "ISUB"
                If IsNumeric(VarVal) Then
                    ' The same 0 to 2 check as JDAT. A value too large for CInt throws
                    ' OverflowException instead of returning False.
                    If (CInt(VarVal) <> 0) And (CInt(VarVal) <> 1) And (CInt(VarVal) <> 2) Then
                        Return False
                    End If
                    AltSoundingFileFormat = VarVal
                Else
                    Return False
                End If
            Case "IFMT"
                If IsNumeric(VarVal) Then
                    ' The same 0 to 2 check for the output record format that Save writes as IFMT.
                    If (CInt(VarVal) <> 0) And (CInt(VarVal) <> 1) And (CInt(VarVal) <> 2) Then
                        Return False
                    End If
                    DataOutputFileFormat = VarVal
                Else
                    Return False
                End If

            Case "PSTOP"
                ' Pressure values and ZVSFC are stored as raw text, so any spacing or number
                ' format in the file passes through to Save.
                TopPressureLevel = VarVal
            Case "LTEMP"
                SkipLevelforMissingTemperature = ConvStringToBool(VarVal)
            Case "LWD"
                SkipLevelforMissingWindDir = ConvStringToBool(VarVal)
            Case "LWS"
                SkipLevelforMissingWindSpeed = ConvStringToBool(VarVal)
            Case "LHT"
                SkipLevelforMissingHeight = ConvStringToBool(VarVal)

            Case "LXTOP"
                ExtrapolateDataTopPressureLevel = ConvStringToBool(VarVal)
            Case "PVTOP"
                AltTopPressureLevel = VarVal
            Case "LXSFC"
                ExtrapolateDataToSurface = ConvStringToBool(VarVal)
            Case "ZVSFC"
                AltMaximumHeight = VarVal
            Case Else
                Return False
        End Select
        Return True
    End Function

    ''' <summary>
    ''' Gives the T/F form that the control file uses for its logical keys.
    ''' </summary>
    Private Function ConvBool(ByVal b As Boolean) As String
        If b = True Then
            Return "T"
        Else
            Return "F"
        End If
    End Function

    Private Function ConvBoolToIntValue(ByVal b As Boolean) As String

        If b = True Then
            Return CStr(1)
        Else
            Return CStr(0)
        End If

    End Function

    ''' <summary>
    ''' Every line ends in CRLF, so a saved file splits back into lines in Read.
    ''' </summary>
    Private Sub AddLineTo(ByRef s1 As String, ByVal s2 As String)
        Dim newline As String
        newline = vbCrLf
        s1 = s1 + s2 + newline
    End Sub

    ''' <summary>
    ''' Builds the whole file in memory and then writes it once. A write failure is only shown in a
    ''' message box. Save returns nothing, so its caller cannot see the failure, and the wait cursor
    ''' is still reset afterwards.
    ''' </summary>
    Public Sub Save(ByVal filename As String)
        Dim s As String

        s = ""
        Cursor.Current = Cursors.WaitCursor
        AddLineTo(s, "READ62.INP      2.1             Hour Start and End Times with Seconds                           ")
        AddLineTo(s, "-------------------------------------------------------------------------------")
        AddLineTo(s, " ")
        AddLineTo(s, "                 READ62 PROCESSOR CONTROL FILE")
        AddLineTo(s, "                 -----------------------------")
        AddLineTo(s, " ")
        AddLineTo(s, "  CALMET accepts upper air data (wind and temperature soundings) from")
        AddLineTo(s, "  UP.DAT files, where each UP.DAT file contains data for one station.")
        AddLineTo(s, "  READ62 processes soundings from standard NCDC data formats, reports")
        AddLineTo(s, "  problems with data entries, and produces an output file in the UP.DAT")
        AddLineTo(s, "  format.  NCDC formats supported include TD-6201 and FSL.")
        AddLineTo(s, " ")
        AddLineTo(s, "-------------------------------------------------------------------------------")
        AddLineTo(s, " ")
        AddLineTo(s, "INPUT GROUP: 0 -- Input and Output Files")
        AddLineTo(s, "--------------")
        AddLineTo(s, " ")
        AddLineTo(s, " ")
        AddLineTo(s, "     Input and Output files:")
        AddLineTo(s, "     -----------------------")
        AddLineTo(s, " ")
        AddLineTo(s, "     Default Name  Type          File Name")
        AddLineTo(s, "     ------------  ----          ---------")
        ' The name is trimmed before GetShortPathName. UPDAT and RUNLST below are written as
        ' stored, without shortening.
        AddLineTo(s, "    SOUNDING.DAT      input    ! INDAT = " & GetShortPathName(Trim(SoundingFileName), DirectoryPathLength.WindowsXP) & " !")
        ' With ISUB 0 the substitute file name is left out, even if AltSoundingFileName holds one.
        If AltSoundingFileFormat <> 0 Then
            AddLineTo(s, "    SUBSOUND.DAT      input    ! SUBDAT = " & GetShortPathName(Trim(AltSoundingFileName), DirectoryPathLength.WindowsXP) & " !")
        Else
            AddLineTo(s, "    SUBSOUND.DAT      input    * SUBDAT =  *")
        End If
        AddLineTo(s, "    UP.DAT           output    ! UPDAT = " & DataOutputFile & " !")
        AddLineTo(s, "    READ62.LST       output    ! RUNLST = " & ListOutputFile & " !")
        AddLineTo(s, "  ")
        AddLineTo(s, "      All file names will be converted to lower case if LCFILES = T")
        AddLineTo(s, "      Otherwise, if LCFILES = F, file names will be converted to UPPER CASE")
        AddLineTo(s, "      (LCFILES)       Default: T       ! LCFILES =" & ConvBool(ConvertFileNameToLowerCase) & " !")
        AddLineTo(s, "          T = lower case")
        AddLineTo(s, "          F = UPPER CASE")
        AddLineTo(s, "   ")
        AddLineTo(s, "       NOTE: file/path names can be up to 70 characters in length")
        AddLineTo(s, "  ")
        AddLineTo(s, "       !END!")
        AddLineTo(s, "  ")
        AddLineTo(s, "  --------------------------------------------------------------------------------")
        AddLineTo(s, "   ")
        AddLineTo(s, "INPUT GROUP: 1 -- Run control parameters")
        AddLineTo(s, "---------------")
        AddLineTo(s, " ")
        AddLineTo(s, "--- Processing Period ---")
        AddLineTo(s, "")
        ' Date parts come from ProcPeriodStartDate, which Read builds from IBYR, IBMO and IBDY.
        AddLineTo(s, "     Starting date:   Year (IBYR) -- No default       ! IBYR  = " & ProcPeriodStartDate.Year & "  !")
        AddLineTo(s, "                     Month (IBMO) -- No default       ! IBMO  = " & ProcPeriodStartDate.Month & "  !")
        AddLineTo(s, "                       Day (IBDY) -- No default       ! IBDY  = " & ProcPeriodStartDate.Day & "  !")
        ' The hour is written as stored, with no zero padding.
        AddLineTo(s, "         [00-24 UTC]  Hour (IBHR) -- No default       ! IBHR  = " & ProcPeriodStartTime.Hour & "  !")
        AddLineTo(s, "                    Second (IBSEC) -- No default      ! IBSEC = " & ProcPeriodStartTime.Min * 60 + ProcPeriodStartTime.sec & "  !")
        AddLineTo(s, "")
        ' Without a Read, this is one day after the start that Initialise set.
        AddLineTo(s, "     Ending date:     Year (IEYR) -- No default       ! IEYR  = " & ProcPeriodEndDate.Year & "  !")
        AddLineTo(s, "                     Month (IEMO) -- No default       ! IEMO  = " & ProcPeriodEndDate.Month & "  !")
        AddLineTo(s, "                       Day (IEDY) -- No default       ! IEDY  = " & ProcPeriodEndDate.Day & "  !")
        AddLineTo(s, "         [00-24 UTC]  Hour (IEHR) -- No default       ! IEHR  = " & ProcPeriodEndTime.Hour & "  !")
        AddLineTo(s, "                    Second (IESEC) -- No default      ! IESEC = " & ProcPeriodEndTime.Min * 60 + ProcPeriodEndTime.sec & "  !")
        AddLineTo(s, "")
        AddLineTo(s, " ---------------")
        AddLineTo(s, "     NOTE:  Explicit times with seconds (not hour-ending times)")
        AddLineTo(s, "            in Universal Time (UTC), also known as Greenwich Mean")
        AddLineTo(s, "            Time (GMT).")
        AddLineTo(s, " ")
        AddLineTo(s, " ")
        AddLineTo(s, " --- File Options ---")
        AddLineTo(s, " ")
        AddLineTo(s, "     Type of NCDC input sounding data file")
        ' The format value is written directly after "=", with no space.
        AddLineTo(s, "     (JDAT)                     No Default      ! JDAT =" & SoundingFileFormat & "   !")
        AddLineTo(s, "        1 = TD-6201 format")
        AddLineTo(s, "        2 = NCDC FSL format")
        AddLineTo(s, " ")
        AddLineTo(s, "     Type of SUBSTITUTE UP.DAT input sounding data file")
        AddLineTo(s, "     (ISUB)                     Default: 0      ! ISUB = " & AltSoundingFileFormat & "     !")
        AddLineTo(s, "     0 = NO substitute sounding file is used")
        AddLineTo(s, "     1 = Delimiter between data in a sounding level is a slash (/)")
        AddLineTo(s, "         and wind speed and direction are written as integers")
        AddLineTo(s, "     2 = Delimiter between data in a sounding level is a comma (,)")
        AddLineTo(s, "         and all data are written as reals (more significant digits)")
        AddLineTo(s, " ")
        AddLineTo(s, "     Format used in UP.DAT output data records")
        AddLineTo(s, "     (IFMT)                     Default: 2      ! IFMT = " & DataOutputFileFormat & "     !")
        AddLineTo(s, "        1 = Delimiter between data in a sounding level is a slash (/)")
        AddLineTo(s, "            and wind speed and direction are written as integers")
        AddLineTo(s, "        2 = Delimiter between data in a sounding level is a comma (,)")
        AddLineTo(s, "            and all data are written as reals (more significant digits)")
        AddLineTo(s, " ")
        AddLineTo(s, "--- Processing Options ---")
        AddLineTo(s, " ")
        AddLineTo(s, "     Top pressure (mb) level for which data are extracted (e.g., 850 mb,")
        AddLineTo(s, "     700 mb, 500 mb, etc.).  Pressure level must correspond to a height")
        AddLineTo(s, "     that equals or exceeds the top of the CALMET modeling domain, or")
        AddLineTo(s, "     else CALMET will stop with an error message.")
        AddLineTo(s, "     (PSTOP)                    Default: 700.   ! PSTOP = " & TopPressureLevel & "   !")
        AddLineTo(s, " ")
        AddLineTo(s, "     Missing data control options to determine when a sounding level")
        AddLineTo(s, "     is rejected, and when an incomplete sounding level is written to")
        AddLineTo(s, "     the UP.DAT file with missing value indicators.  The missing value")
        AddLineTo(s, "        indicators(are)")
        AddLineTo(s, "        Height = 9999(9999.0)")
        AddLineTo(s, "        Temperature = 999.9")
        AddLineTo(s, "        Wind(Direction = 999(999.0))")
        AddLineTo(s, "        Wind(Speed = 999(999.0))")
        AddLineTo(s, "     Eliminate level if at least one of the following is missing?")
        ' Each skip flag is written as T or F through ConvBool, the same form ConvStringToBool
        ' reads back in AssignVar.
        AddLineTo(s, "     (LHT)   Height             Default: F      ! LHT   = " & ConvBool(SkipLevelforMissingHeight) & "    !")
        AddLineTo(s, "     (LTEMP) Temperature        Default: F      ! LTEMP = " & ConvBool(SkipLevelforMissingTemperature) & "    !")
        AddLineTo(s, "     (LWD)   Wind Direction     Default: F      ! LWD   = " & ConvBool(SkipLevelforMissingWindDir) & "      !")
        AddLineTo(s, "     (LWS)   Wind Speed         Default: F      ! LWS   = " & ConvBool(SkipLevelforMissingWindSpeed) & "      !")
        AddLineTo(s, " ")
        AddLineTo(s, " ")
        AddLineTo(s, "     Sounding repair options to automatically fix-up certain deficiencies")
        AddLineTo(s, "     identified in the sounding data.  Any deficiencies not addressed will")
        AddLineTo(s, "     be identified in the UP.DAT output file and must be addressed by the")
        AddLineTo(s, "     user before that file can be used in CALMET.  Note that the repair")
        AddLineTo(s, "     options selected will be applied before any sounding replacement is")
        AddLineTo(s, "     done (soundings are replaced using the SUBSOUND.DAT file only if the")
        AddLineTo(s, "     ISUB variable is not zero).")
        AddLineTo(s, " ")
        AddLineTo(s, "     (1) Extrapolation to extend missing profile data to PSTOP pressure level?")
        AddLineTo(s, "     - Wind speed and direction are constant with height")
        AddLineTo(s, "     - Temperature gradient is constant with height")
        AddLineTo(s, "     - Valid data must exist at heights as great as PVTOP (mb) pressure level")
        ' LXTOP and PVTOP are written together; PVTOP is written even when LXTOP is F.
        AddLineTo(s, "     (LXTOP)                Default: F      ! LXTOP   = " & ConvBool(ExtrapolateDataTopPressureLevel) & "      !")
        AddLineTo(s, "     (PVTOP)                Default: 850.   ! PVTOP   = " & AltTopPressureLevel & "   !")
        AddLineTo(s, " ")
        AddLineTo(s, "     (2) Extrapolation to extend missing profile data to surface?")
        AddLineTo(s, "     - Wind  direction is constant with height")
        AddLineTo(s, "     - Wind  speed is set with first valid speed, extrapolated to 10m")
        AddLineTo(s, "       using the neutral power law")
        AddLineTo(s, "     - Valid data must exist within first ZVSFC (m) of the surface")
        AddLineTo(s, "     - Temperature is NOT extrapolated")
        AddLineTo(s, "     (LXSFC)                Default: F      ! LXSFC   = " & ConvBool(ExtrapolateDataToSurface) & "      !")
        AddLineTo(s, "     (ZVSFC)                Default: 200.   ! ZVSFC   = " & AltMaximumHeight & "  !")
        AddLineTo(s, " ")
        AddLineTo(s, "            !END! ")

        ' The exception is caught here, so the cursor reset below always runs.
        Try
            File.WriteAllText(filename, s)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Cursor.Current = Cursors.Default

    End Sub

End Class

''' <summary>
''' Index in AppParamsInfo.ErrorCheckerEnabled of the sounding specifications form's checker (0 is
''' processing options', 2 the sounding repair form's).
''' </summary>
Public Enum ErrorCheck
    ''' <summary>
    ''' Used as an array index, so ErrorCheckerEnabled(ErrorCheck.sounding_physics) is the middle
    ''' one of the three flags.
    ''' </summary>
    sounding_physics = 1
End Enum
