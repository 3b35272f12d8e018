''' <summary>
''' Holds the settings of a PRTMET control file, plus the program paths around it, and converts
''' between those settings and the text of the file. Initialise sets defaults from a ConfigFileInfo
''' and the application folder. Read hands the file's lines to ReadKeywords, which calls
''' AssignPrtmetVar with each keyword and value. Save rebuilds the whole file from the fields, so a
''' setting survives a round trip only if both AssignPrtmetVar and Save handle its keyword.
''' AssignPrtmetVar relies on getting keywords in the order Save writes them: flags before their
''' formats, N3D and FWS before listfile layer rows, and MVECT before plot layer rows. Listfile and
''' plot layer rows share SelectedLayers, and UpdateCALPROConfig writes the paths back through the
''' configuration object kept by Initialise.
''' </summary>
Public Class PrtmetInfo

    'Variables associated with File Menu
    '--------------------------------------------------------------------------

    Public ParamsEdited As Boolean

    'Information about the PRTMET.INP file
    '--------------------------------------------------------------------------
    Public ImportMetFile As Boolean
    ''' <summary>
    ''' Initialise sets this to False and ImportMetFile to True; nothing else in this class changes
    ''' either flag.
    ''' </summary>
    Public MetFileImported As Boolean
    Public MetInfo As CInfoView

    ''' <summary>
    ''' Initialise sets this to "Untitled"; Read and Save take their file name as an argument and
    ''' leave this field as it is.
    ''' </summary>
    Public PrtmetControlFile As String
    '-----------------------------------------------------------------------------------------------------------------------------

    'input_prtmet window (input_prtmet.frm)
    '--------------------------------------------------------------------------

    Public MetFile As String
    ''' <summary>
    ''' Initialise strips any trailing backslash, so IsFileWithRelPathExist adds its own separator
    ''' when it joins this folder to a file name.
    ''' </summary>
    Public WorkingDirectory As String
    ''' <summary>
    ''' This is the configured PRTMET_EXE path if that file exists, else prtmet.exe beside the
    ''' application, else an empty string.
    ''' </summary>
    Public ExecutableFile As String
    ''' <summary>
    ''' This is resolved the same way as ExecutableFile, from the PRTMET_PARAM entry or params.pmt
    ''' in the application folder.
    ''' </summary>
    Public ParameterFile As String
    Public CalmetOutputFile As String
    Public ListOutputFile As String
    ''' <summary>
    ''' Copied from the configuration's TxtEditor in Initialise; nothing else here reads it.
    ''' </summary>
    Public TextEditor As String
    ''' <summary>
    ''' Holds the configuration object passed to Initialise. UpdateCALPROConfig writes paths through
    ''' it, so calling that method before Initialise would dereference Nothing.
    ''' </summary>
    Private ConfigFileCopy As ConfigFileInfo

    ''' <summary>
    ''' Written as LCFILES: T means lower case, F means upper case.
    ''' </summary>
    Public ConvertFileNameToLowerCase As Boolean
    '-----------------------------------------------------------------------------------------------------------------------------

    'Variables associated with tabbed window (frmPrtm.frm)
    '--------------------------------------------------------------------------

    'Input Goup 1
    '--------------

    'Processing Parameters
    '-----------------------------------------

    Public TimeIntervalBetweenFields As Integer
    ''' <summary>
    ''' Declared with upper bound 2, so it has three elements, but only element 0 (x, NBX/NEX) and
    ''' element 1 (y, NBY/NEY) are read or written. A value of 0 stands for the whole grid, as the
    ''' file text says.
    ''' </summary>
    Public MetGridBeginCell(2) As Integer
    Public MetGridEndCell(2) As Integer

    ''' <summary>
    ''' Written as MCELLAVG = 1 when True and 0 when False; Read maps any nonzero value to True.
    ''' </summary>
    Public AverageSelectedCells As Boolean

    ''' <summary>
    ''' Kept as a string and written unchanged after NSECDT3D, so Read stores whatever text the file
    ''' held, with no numeric check.
    ''' </summary>
    Public TimeInterval As String
    ''' <summary>
    ''' The mapping is inverted: True is written as ITIME3D = 0, and any nonzero ITIME3D read back
    ''' gives False.
    ''' </summary>
    Public ActualPeriodUsed As Boolean
    ''' <summary>
    ''' Written after the PRTTIME keyword; the default is PRTTIME.DAT.
    ''' </summary>
    Public TimeSerieOutputFile As String

    '-----------------------------------------------------------------------------------------------------------------------

    'Input Group 2
    '--------------

    'Start and End of processing Period
    '--------------------------------------------------------------------------
    Public ProcPeriodStartDate As Date
    ''' <summary>
    ''' Only the Year, Month and Day of this value reach the file; the time of day comes from
    ''' ProcPeriodEndTime.
    ''' </summary>
    Public ProcPeriodEndDate As Date

    ''' <summary>
    ''' Save uses only Hour, Min and sec; the file stores minutes and seconds together as IBSEC or
    ''' IESEC.
    ''' </summary>
    Public ProcPeriodStartTime As Time
    Public ProcPeriodEndTime As Time

    ''' <summary>
    ''' Derived from the dates with DayOfYear; these two values are never written. Example: 1 March
    ''' in a non-leap year gives 60.
    ''' </summary>
    Public JulianDayStart As Integer
    Public JulianDayEnd As Integer

    'Private Variables for start/End processing Period
    '--------------------------------------------------------------------------
    Private ProcPeriodStartYear As Integer
    ''' <summary>
    ''' These private parts are filled only by the IBYR/IBMO/IBDY and IEYR/IEMO/IEDY keywords during
    ''' Read, which then builds the two dates from them. Initialise never sets them.
    ''' </summary>
    Private ProcPeriodStartMonth As Integer
    Private ProcPeriodStartDay As Integer
    Private ProcPeriodEndYear As Integer
    Private ProcPeriodEndMonth As Integer
    Private ProcPeriodEndDay As Integer

    ''' <summary>
    ''' Row cursor into SelectedLayers that keeps its value between calls to AssignPrtmetVar.
    ''' Successive "X" rows therefore land in successive slots. Read resets it, Initialise does not, and
    ''' the local of the same name in Save shadows it.
    ''' </summary>
    Private LayerInc As Integer

    'Input Goup 2a
    '--------------

    'Processing Options
    '-----------------------------------------

    Public CompatPlotIndex As String


    'Processing Options for a 3D.DAT data file
    '-----------------------------------------

    Public SteppingIntervalIndex As String

    '-----------------------------------------------------------------------------------------------------------------------

    'Input Goup 3
    '--------------

    Public NumberOfSnapShots As Integer
    ''' <summary>
    ''' Written as LSNAPTXT. Initialise's default is True, which matches the file's stated default
    ''' of T.
    ''' </summary>
    Public IsOutputFormatAllText As Boolean

    'Global Settings
    '--------------------------------------------------------------------------
    Public HeaderVar As TOutputOption
    ''' <summary>
    ''' Maps to LMETCF. Only the LF side is used.
    ''' </summary>
    Public ControlFileImage As TOutputOption
    'Print Meteorological Station Coordinates
    '--------------------------------------------------------------------------
    Public Surface As TOutputOption
    ''' <summary>
    ''' Maps to LUPC. Only LF is read and written; Initialise also sets PF.
    ''' </summary>
    Public UpperAir As TOutputOption    'Correspond to UP.DAT
    Public Precipitation As TOutputOption
    Public OverWater As TOutputOption
    ''' <summary>
    ''' Maps to the LSURF keyword, the surface meteorological data flag, even though the field is
    ''' named after 3D.DAT.
    ''' </summary>
    Public File3DDat As TOutputOption
    ''' <summary>
    ''' Maps to LNEARS. Only LF is read and written.
    ''' </summary>
    Public NearestSurfStation As TOutputOption
    'Printing Domain's Charcteristics
    '--------------------------------------------------------------------------
    Public LandUse As TOutputOption
    ''' <summary>
    ''' Written as LTE/FTE, both taken from FormatLF. LF only gates whether Read keeps the FTE
    ''' value.
    ''' </summary>
    Public Terrain As TOutputOption
    Public Roughness As TOutputOption
    Public LeafAreaIndex As TOutputOption
    'Meteorological 2D domain's meteorological gridded data
    '--------------------------------------------------------------------------
    Public MixingHeight As TOutputOption
    ''' <summary>
    ''' The LF side maps to LPRAT/FPRAT. PF maps to the snapshot flag LPREC.
    ''' </summary>
    Public PrecipRate As TOutputOption
    ''' <summary>
    ''' The LF side maps to LSTAB/FSTAB. PF maps to the snapshot flag LIPGT.
    ''' </summary>
    Public PGStability As TOutputOption
    ''' <summary>
    ''' Only the listfile side (LUSTR/FUSTR) is read and written.
    ''' </summary>
    Public UStar As TOutputOption
    Public MoninObukhov As TOutputOption
    Public WStar As TOutputOption
    Public RelativeHumidity As TOutputOption
    Public ShortWaveRadiation As TOutputOption
    Public PrecipCode As TOutputOption

    '3D Gridded Data Information
    '-----------------------------------------

    Public NumberOfLayers As Integer
    ''' <summary>
    ''' Initialise sets this to 1; the file format has no keyword that sets it.
    ''' </summary>
    Public NumberOfLayersSelectedListFile As Integer
    ''' <summary>
    ''' Mirrors N3D. Read resizes SelectedLayers to this many slots, or to one slot when it is zero,
    ''' and Save writes one listfile row per slot up to this count.
    ''' </summary>
    Public NumberOfLayersSelectedPlotFile As Integer
    ''' <summary>
    ''' Each slot carries one layer's listfile flags (HorizontalWind.FormatLF, VerticalWind.LF,
    ''' Temperature.LF) and its plot flags (HorizontalWind.FormatPF, Temperature.PF). Slot 0 must
    ''' always exist because Save reads LVECT and LTEMP from it.
    ''' </summary>
    Public SelectedLayers() As LayerType

    ''' <summary>
    ''' Set by MVECT. Each plot row whose wind flag is 1 copies this value into its slot's
    ''' HorizontalWind.FormatPF.
    ''' </summary>
    Public AllLayersWindFormatPF As TFormatPF
    ''' <summary>
    ''' Set by FWS. Each listfile row whose wind flag is 1 copies this value into its slot's
    ''' HorizontalWind.FormatLF.
    ''' </summary>
    Public AllLayersWindFormatLF As TFormatLF

    'Print wind data as U/V components or speed/direction ?
    '--------------------------------------------------------------------------
    '0/1   U,V, or  WS,WD,
    Public WindSpeedDirOrUV As Integer

    Public MaxNX As Integer
    Public MaxNY As Integer

    'Class Constructor
    '--------------------------------------------------------------------------
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Resets this object to a new, untitled control file and resolves the working folder, program
    ''' and parameter paths from configFile. It does not touch LayerInc or the private date parts,
    ''' so Read must run after it to load a file.
    ''' </summary>
    Public Sub Initialise(ByVal configFile As ConfigFileInfo)

        ' The folder of the running application is the fallback for the working directory,
        ' prtmet.exe and params.pmt.
        Dim AppPath As String = My.Application.Info.DirectoryPath

        ParamsEdited = False
        ImportMetFile = True
        MetFileImported = False

        PrtmetControlFile = "Untitled"

        MetFile = ""
        CalmetOutputFile = ""

        ConfigFileCopy = configFile

        ConvertFileNameToLowerCase = True

        ' An empty WorkDir in the configuration means the application folder is used as the
        ' working directory.
        If configFile.WorkDir <> "" Then
            WorkingDirectory = configFile.WorkDir
        Else
            WorkingDirectory = AppPath
        End If

        ' Example: "C:\runs\" becomes "C:\runs". A lone "\" would become an empty string.
        If Right(Trim(Me.WorkingDirectory), 1) = "\" Then Me.WorkingDirectory = Left(Trim(Me.WorkingDirectory), Len(Me.WorkingDirectory) - 1)

        'Look if the executable file is already configured in the configuration file
        If System.IO.File.Exists(configFile.Find("PRTMET_EXE")) Then
            ExecutableFile = configFile.Find("PRTMET_EXE")
        Else
            'if not look for prtmet.exe in the application directory
            If System.IO.File.Exists(AppPath & "\prtmet.exe") Then
                ExecutableFile = AppPath & "\prtmet.exe"
            Else
                ExecutableFile = ""
            End If
        End If

        'Look if pmt file is already configured in the configuration file
        If System.IO.File.Exists(configFile.Find("PRTMET_PARAM")) Then
            ParameterFile = configFile.Find("PRTMET_PARAM")
        Else
            'if Not look for params.pmt in the application directory
            If System.IO.File.Exists(AppPath & "\params.pmt") Then
                ParameterFile = AppPath & "\params.pmt"
            Else
                ParameterFile = ""
            End If
        End If

        If Me.WorkingDirectory <> "" Then
            Me.ListOutputFile = "prtmet.lst"
        Else
            Me.ListOutputFile = "prtmet.lst"
        End If

        Me.TextEditor = configFile.TxtEditor


        ' ICHR = 1, meaning every timestep. The grid corners of 0 select the whole grid.
        TimeIntervalBetweenFields = 1
        MetGridBeginCell(0) = 0 : MetGridBeginCell(1) = 0
        MetGridEndCell(0) = 0 : MetGridEndCell(1) = 0

        TimeSerieOutputFile = "PRTTIME.DAT"

        ' Only the year, month and day of these dates are written. The hour comes from the Time
        ' fields, and the seconds (IBSEC, IESEC) are their minutes * 60 plus their seconds. Example: started on 31 Dec, the period runs to 1 Jan of the next year 00:00
        ' and JulianDayEnd is 1.
        ProcPeriodStartDate = Date.Now
        ' The default period starts now and ends one day later. Only the date parts are written,
        ' and both times are midnight.
        ProcPeriodEndDate = ProcPeriodStartDate.AddDays(1)
        ProcPeriodStartTime = ProcPeriodStartTime.CTime(0, 0, 0)
        ProcPeriodEndTime = ProcPeriodEndTime.CTime(0, 0, 0)

        ' These must be recomputed whenever the dates change; Read does that at its end.
        JulianDayStart = ProcPeriodStartDate.DayOfYear
        JulianDayEnd = ProcPeriodEndDate.DayOfYear

        ActualPeriodUsed = True

        AverageSelectedCells = False

        ' NSECDT3D defaults to 3600 seconds, the default the file text states.
        TimeInterval = "3600"

        NumberOfSnapShots = 0
        IsOutputFormatAllText = True

        CompatPlotIndex = "1"                            'Should be used to load index  to put in the combo

        'Print CALMET header run variables
        HeaderVar.LF = True

        'Print full CALMET control file image ?
        ControlFileImage.LF = False

        'Print meteorological station (X,Y) coordinates ?
        Surface.LF = False
        Surface.PF = True
        UpperAir.LF = False
        UpperAir.PF = True
        Precipitation.LF = False
        Precipitation.PF = True
        OverWater.LF = False
        OverWater.PF = True
        File3DDat.LF = False
        File3DDat.PF = True
        NearestSurfStation.LF = False


        'Print 2D domain's characteristics? e.g. Landuse, Terrain, Roughness
        LandUse.FormatLF = TFormatLF.Undef
        LandUse.PF = True
        Terrain.FormatLF = TFormatLF.Undef
        Terrain.PF = True
        Roughness.FormatLF = TFormatLF.Undef
        Roughness.PF = True
        LeafAreaIndex.FormatLF = TFormatLF.Undef
        LeafAreaIndex.PF = True

        'Print 2D domain's meteorological gridded data e.g. mixing height, precip rate
        MixingHeight.FormatLF = TFormatLF.Undef
        MixingHeight.PF = False
        PrecipRate.FormatLF = TFormatLF.Undef
        PrecipRate.PF = False
        PGStability.FormatLF = TFormatLF.Undef
        PGStability.PF = False
        UStar.FormatLF = TFormatLF.Undef
        WStar.FormatLF = TFormatLF.Undef
        MoninObukhov.FormatLF = TFormatLF.Undef
        RelativeHumidity.LF = False
        ShortWaveRadiation.LF = False
        PrecipCode.LF = False


        ' NumberOfLayers has no keyword here, so this 1 is never changed by Read.
        NumberOfLayers = 1
        NumberOfLayersSelectedListFile = 0                'Default
        NumberOfLayersSelectedPlotFile = 0
        ' With NumberOfLayersSelectedListFile = 0 this gives slots 0 and 1. Read's N3D case later
        ' shrinks or grows the array using ReDim Preserve.
        ReDim SelectedLayers(0 To NumberOfLayersSelectedListFile + 1)

        ' Slot 0 is layer 1 with every flag off. Save reads LVECT and LTEMP from this slot, so it
        ' must exist even with no layers selected.
        SelectedLayers(0).LayerIndex = 1

        ' Both all-layer wind formats start as Undef, so FWS and MVECT are written as 0 until a
        ' file or the UI sets them.
        AllLayersWindFormatPF = TFormatPF.Undef
        AllLayersWindFormatLF = TFormatLF.Undef
        SelectedLayers(0).HorizontalWind.FormatLF = AllLayersWindFormatLF
        SelectedLayers(0).HorizontalWind.FormatPF = AllLayersWindFormatPF
        SelectedLayers(0).VerticalWind.LF = False
        SelectedLayers(0).Temperature.LF = False
        SelectedLayers(0).Temperature.PF = False

        'Print wind data as U/V components or speed/direction?
        WindSpeedDirOrUV = 1                             'speed/direction

        ' VECSTEP = 0 lets PRTMET pick the posting step itself, as the file text explains.
        SteppingIntervalIndex = "0"

    End Sub

    ''' <summary>
    ''' Reads a control file in the layout Save writes, keyword by keyword through AssignPrtmetVar,
    ''' onto the state that Initialise left. Returns False when a layer row can't be used.
    ''' </summary>
    Public Function Read(ByVal FileName As String) As Boolean
        ' The listfile rows are placed from slot 0 onward, so the cursor must start at 0 for every
        ' file.
        LayerInc = 0
        ' Line feeds are dropped and the text is split on carriage returns, so a CRLF file gives
        ' one entry per line. AssignPrtmetVar receives each keyword and value, and a False from it
        ' aborts the read before the dates are rebuilt.
        If Not ReadKeywords(IO.File.ReadAllText(FileName).Replace(vbLf, "").Split(CChar(vbCr)), 0, FileName, AddressOf AssignPrtmetVar, False) Then Return False
        ' The file must supply IBYR, IBMO, IBDY, IEYR, IEMO and IEDY. Otherwise the private parts
        ' keep zero or a previous file's values, and zero makes the Date constructor throw.
        ProcPeriodStartDate = ConvYearMonthDayIntoDate(ProcPeriodStartYear, ProcPeriodStartMonth, ProcPeriodStartDay)
        ProcPeriodEndDate = ConvYearMonthDayIntoDate(ProcPeriodEndYear, ProcPeriodEndMonth, ProcPeriodEndDay)
        ' These are recomputed from the dates just read, e.g. 31 December of a leap year gives
        ' 366.
        JulianDayStart = ProcPeriodStartDate.DayOfYear
        JulianDayEnd = ProcPeriodEndDate.DayOfYear
        Return True
    End Function

    ''' <summary>
    ''' Builds the date with the Date constructor, which throws ArgumentOutOfRangeException for an
    ''' impossible combination such as month 13 or 30 February.
    ''' </summary>
    Private Function ConvYearMonthDayIntoDate(ByVal Year As Integer, ByVal Month As Integer, ByVal Day As Integer) As Date
        Dim tmpDate As New Date(Year, Month, Day)

        Return tmpDate

    End Function

    ''' <summary>
    ''' Copies the working directory and the PRTMET_EXE and PRTMET_PARAM paths into the
    ''' configuration object from Initialise, asks it to write, and returns False after showing a
    ''' message if it reports a failed write.
    ''' </summary>
    Public Function UpdateCALPROConfig() As Boolean

        Me.ConfigFileCopy.WorkDir = Me.WorkingDirectory

        Me.ConfigFileCopy.Replace("PRTMET_EXE", Me.ExecutableFile)
        Me.ConfigFileCopy.Replace("PRTMET_PARAM", Me.ParameterFile)

        ' IsWriteOk and ErrorMessage are checked only after this call, so they describe this write
        ' attempt.
        Me.ConfigFileCopy.Update()

        If Not Me.ConfigFileCopy.IsWriteOk Then
            ' The configuration's own error text is preferred, and a generic message is used only
            ' when that text is empty.
            If Me.ConfigFileCopy.ErrorMessage <> "" Then
                MsgBox(Me.ConfigFileCopy.ErrorMessage, MsgBoxStyle.Exclamation)
            Else
                MsgBox("Problem while writting the CALPRO config file", MsgBoxStyle.Exclamation)
            End If

            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Stores the format only when the matching L flag is already True; otherwise it forces Undef.
    ''' The L keyword must therefore come before its F keyword, as Save writes them. Example: LLU =
    ''' T then FLU = 1 keeps format 1, while LLU = F then FLU = 1 leaves Undef.
    ''' </summary>
    Private Sub SetTFormatLF(ByRef Var As TOutputOption, ByVal Val As Object)
        If Var.LF = True Then
            ' Val is an Object that is converted to the enum implicitly, so a non-numeric value
            ' fails here rather than in AssignPrtmetVar.
            Var.FormatLF = Val
        Else
            Var.FormatLF = TFormatLF.Undef
        End If
    End Sub

    ''' <summary>
    ''' Callback for ReadKeywords: maps one keyword and value onto a field and returns True.
    ''' Keywords with no case, such as WSFAC, NMEAN, FILESNAP or the LVECT/LTEMP flags, are ignored.
    ''' Only an X row whose numeric field count is neither 3 nor 4 returns False.
    ''' </summary>
    Private Function AssignPrtmetVar(ByVal PrtmetVarName As String, ByVal PrtmetVarVal As Object) As Boolean
        Dim InitInc As Integer
        Dim Layer As Integer


        ' Keywords are compared case-sensitively, as ReadKeywords passes them.
        Select Case PrtmetVarName
            Case "METDAT"

                Me.MetFile = Trim(CStr(PrtmetVarVal))

            Case "RUNLST"

                Me.ListOutputFile = Trim(CStr(PrtmetVarVal))

            Case "LCFILES"

                ' The text form of the flag, T or F as Save writes it, goes through
                ' ConvStringToBool.
                Me.ConvertFileNameToLowerCase = ConvStringToBool(CStr(PrtmetVarVal))

            Case "IBYR"

                Me.ProcPeriodStartYear = CInt(PrtmetVarVal)

            Case "IBMO"
                Me.ProcPeriodStartMonth = CInt(PrtmetVarVal)

            Case "IBDY"

                Me.ProcPeriodStartDay = CInt(PrtmetVarVal)

            Case "IBHR"
                ' Only the hour is set here; the minutes and seconds of the same Time come from
                ' IBSEC.
                Me.ProcPeriodStartTime.Hour = CInt(PrtmetVarVal)

            Case "IBSEC"
                ' The second count is split into ProcPeriodStartTime's sec and Min. Save
                ' recombines them as Min * 60 + sec, so 90 must come back as 1 minute and 30
                ' seconds for the value to survive a round trip.
                ConvSecIntoMinAndSec(CInt(PrtmetVarVal), Me.ProcPeriodStartTime.sec, Me.ProcPeriodStartTime.Min)

            Case "IEYR"

                Me.ProcPeriodEndYear = CInt(PrtmetVarVal)

            Case "IEMO"
                Me.ProcPeriodEndMonth = CInt(PrtmetVarVal)

            Case "IEDY"

                Me.ProcPeriodEndDay = CInt(PrtmetVarVal)

            Case "IEHR"
                Me.ProcPeriodEndTime.Hour = CInt(PrtmetVarVal)

            Case "IESEC"
                ConvSecIntoMinAndSec(CInt(PrtmetVarVal), Me.ProcPeriodEndTime.sec, Me.ProcPeriodEndTime.Min)

            Case "ICHR"

                ' ICHR is the printing stride in CALMET timesteps: 1 prints every step, 2 every
                ' second step.
                Me.TimeIntervalBetweenFields = CInt(PrtmetVarVal)

            Case "NBX"

                ' Element 0 holds x and element 1 holds y, for both the begin and the end corner.
                Me.MetGridBeginCell(0) = CInt(PrtmetVarVal)

            Case "NBY"

                Me.MetGridBeginCell(1) = CInt(PrtmetVarVal)

            Case "NEX"

                Me.MetGridEndCell(0) = CInt(PrtmetVarVal)

            Case "NEY"

                Me.MetGridEndCell(1) = CInt(PrtmetVarVal)

            Case "PRTTIME"

                Me.TimeSerieOutputFile = Trim(CStr(PrtmetVarVal))

            Case "LHDV"

                ' Each L keyword sets only the LF flag; for the gridded variables the matching F
                ' keyword later decides FormatLF.
                Me.HeaderVar.LF = ConvStringToBool(CStr(PrtmetVarVal))

            Case "LMETCF"

                Me.ControlFileImage.LF = ConvStringToBool(CStr(PrtmetVarVal))

            Case "LSFC"

                Me.Surface.LF = ConvStringToBool(CStr(PrtmetVarVal))

            Case "LUPC"

                Me.UpperAir.LF = ConvStringToBool(CStr(PrtmetVarVal))

            Case "LPRC"

                Me.Precipitation.LF = ConvStringToBool(CStr(PrtmetVarVal))

            Case "LNEARS"

                Me.NearestSurfStation.LF = ConvStringToBool(CStr(PrtmetVarVal))

            Case "LSURF"

                Me.File3DDat.LF = ConvStringToBool(CStr(PrtmetVarVal))

            Case "LLI"

                Me.LeafAreaIndex.LF = ConvStringToBool(CStr(PrtmetVarVal))

            Case "LLU"

                Me.LandUse.LF = ConvStringToBool(CStr(PrtmetVarVal))

            Case "LTE"

                Me.Terrain.LF = ConvStringToBool(CStr(PrtmetVarVal))

            Case "LZ0"

                Me.Roughness.LF = ConvStringToBool(CStr(PrtmetVarVal))

            Case "FLI"

                ' FLI is kept only if LLI, which Save writes just above it, was True.
                SetTFormatLF(Me.LeafAreaIndex, PrtmetVarVal)

            Case "FLU"

                SetTFormatLF(Me.LandUse, PrtmetVarVal)

            Case "FTE"

                SetTFormatLF(Me.Terrain, PrtmetVarVal)

            Case "FZ0"

                SetTFormatLF(Me.Roughness, PrtmetVarVal)

            Case "LSTAB"

                Me.PGStability.LF = ConvStringToBool(CStr(PrtmetVarVal))

            Case "LUSTR"

                Me.UStar.LF = ConvStringToBool(CStr(PrtmetVarVal))

            Case "LMOLN"

                Me.MoninObukhov.LF = ConvStringToBool(CStr(PrtmetVarVal))

            Case "LWSTR"

                Me.WStar.LF = ConvStringToBool(CStr(PrtmetVarVal))

            Case "LMXHT"

                Me.MixingHeight.LF = ConvStringToBool(CStr(PrtmetVarVal))

            Case "LPRAT"

                Me.PrecipRate.LF = ConvStringToBool(CStr(PrtmetVarVal))

            Case "FSTAB"

                SetTFormatLF(Me.PGStability, PrtmetVarVal)

            Case "FUSTR"

                SetTFormatLF(Me.UStar, PrtmetVarVal)

            Case "FMOLN"

                SetTFormatLF(Me.MoninObukhov, PrtmetVarVal)

            Case "FWSTR"

                SetTFormatLF(Me.WStar, PrtmetVarVal)

            Case "FMXHT"

                SetTFormatLF(Me.MixingHeight, PrtmetVarVal)

            Case "FPRAT"

                SetTFormatLF(Me.PrecipRate, PrtmetVarVal)

            Case "IPWS"

                ' IPWS is stored as given: 0 for U,V and 1 for speed and direction.
                Me.WindSpeedDirOrUV = CInt(PrtmetVarVal)

            Case "FWS"

                ' This must be read before the listfile X rows, because each row whose wind flag
                ' is 1 copies this value. Save writes FWS in subgroup 2a, ahead of subgroup 2b.
                Me.AllLayersWindFormatLF = CInt(PrtmetVarVal)

            Case "N3D"

                ' N3D sizes the listfile part of SelectedLayers. Save writes it before the X rows,
                ' so the slots exist when the four-field rows arrive.
                Me.NumberOfLayersSelectedListFile = CInt(PrtmetVarVal)
                If Me.NumberOfLayersSelectedListFile > 0 Then
                    ' Preserve keeps the slots Initialise or an earlier row filled. Example: N3D =
                    ' 3 gives slots 0 to 2.
                    ReDim Preserve Me.SelectedLayers(0 To Me.NumberOfLayersSelectedListFile - 1)
                Else
                    ' With no listfile layers one slot is kept, because Save always reads slot 0
                    ' for LVECT and LTEMP.
                    ReDim Preserve Me.SelectedLayers(0 To 0)
                End If


            Case "MCELLAVG"

                ' Zero means no averaging; any other integer turns averaging on.
                If CInt(PrtmetVarVal) = 0 Then

                    Me.AverageSelectedCells = False

                Else

                    Me.AverageSelectedCells = True

                End If

            Case "NSECDT3D"

                Me.TimeInterval = CStr(PrtmetVarVal)

            Case "ITIME3D"


                ' The inverse mapping: ITIME3D = 0 means the actual period from the begin/end
                ' pair.
                If CInt(PrtmetVarVal) = 0 Then

                    Me.ActualPeriodUsed = True

                Else

                    Me.ActualPeriodUsed = False

                End If

            Case "VECSTEP"
                Me.SteppingIntervalIndex = CStr(PrtmetVarVal)


            Case "PLOTFM"

                ' Converting through CInt normalises the text, e.g. " 2 " becomes "2". Save
                ' converts it back with CInt, so the string must stay numeric.
                Me.CompatPlotIndex = CStr(CInt(PrtmetVarVal))


            Case "NZPLOT"

                ' Only the count is stored. The plot rows themselves are placed by the three-field
                ' X case below.
                Me.NumberOfLayersSelectedPlotFile = CInt(PrtmetVarVal)

            Case "MVECT"

                ' MVECT must come before the plot X rows, which copy it into each slot whose wind
                ' flag is 1; Save writes it in subgroup 3a, ahead of 3b.
                Me.AllLayersWindFormatPF = CInt(PrtmetVarVal)

            Case "NSNAP"

                Me.NumberOfSnapShots = CInt(PrtmetVarVal)

            Case "LSNAPTXT"

                Me.IsOutputFormatAllText = ConvStringToBool(CStr(PrtmetVarVal))

            Case "LMIXH"

                ' LMIXH, LIPGT and LPREC set the PF side of the same options whose LF side comes
                ' from the LMXHT, LSTAB and LPRAT keywords.
                Me.MixingHeight.PF = ConvStringToBool(CStr(PrtmetVarVal))

            Case "LIPGT"

                Me.PGStability.PF = ConvStringToBool(CStr(PrtmetVarVal))

            Case "LPREC"

                Me.PrecipRate.PF = ConvStringToBool(CStr(PrtmetVarVal))

            ' One X row is a layer line: four numbers for a listfile row from subgroup 2b, or
            ' three for a plot row from subgroup 3b.
            Case "X"

                Dim Temp As String
                Dim NumberOfVar As Integer

                Temp = Trim(CStr(PrtmetVarVal))

                Dim ListOfVar() As String
                ' Splitting on single spaces leaves empty strings wherever several spaces meet;
                ' the filter below drops them with any other non-numeric token.
                ListOfVar = Split(Temp, " ")

                NumberOfVar = 0
                ' Numeric tokens are moved to the front in their original order, reusing the same
                ' array. Example: tokens "3", "", "1", "0", "1" give 3, 1, 0, 1 and NumberOfVar =
                ' 4.
                For InitInc = 0 To ListOfVar.Length - 1
                    If IsNumeric(ListOfVar(InitInc)) Then
                        ListOfVar(NumberOfVar) = ListOfVar(InitInc)
                        NumberOfVar += 1
                    End If
                Next

                ' When no token is numeric the bound is -1 and the array becomes empty, and the
                ' row falls to the error branch with a count of 0.
                ReDim Preserve ListOfVar(0 To NumberOfVar - 1)


                ' Listfile row: layer, horizontal wind flag, vertical wind flag, temperature flag.
                ' Rows fill slots in order, so there must be no more of them than the N3D slots.
                If NumberOfVar = 4 Then


                    Me.SelectedLayers(LayerInc).LayerIndex = CInt(ListOfVar(0))
                    ' The plot-side fields are cleared here; a later three-field row for the same
                    ' layer sets them, because subgroup 3b follows 2b.
                    Me.SelectedLayers(LayerInc).HorizontalWind.FormatPF = TFormatPF.Undef
                    Me.SelectedLayers(LayerInc).Temperature.PF = False

                    ' A wind flag of 1 takes the format chosen by FWS, and any other value gives
                    ' Undef, which Save writes back as 0.
                    If CInt(ListOfVar(1)) = 1 Then
                        Me.SelectedLayers(LayerInc).HorizontalWind.FormatLF = Me.AllLayersWindFormatLF
                    Else
                        Me.SelectedLayers(LayerInc).HorizontalWind.FormatLF = TFormatLF.Undef
                    End If

                    If CInt(ListOfVar(2)) = 1 Then
                        Me.SelectedLayers(LayerInc).VerticalWind.LF = True
                    Else
                        Me.SelectedLayers(LayerInc).VerticalWind.LF = False
                    End If


                    If CInt(ListOfVar(3)) = 1 Then
                        Me.SelectedLayers(LayerInc).Temperature.LF = True
                    Else
                        Me.SelectedLayers(LayerInc).Temperature.LF = False
                    End If

                    ' Moves the cursor so the next listfile row fills the next slot. Example: with
                    ' N3D = 2, rows for layers 1 and 3 land in slots 0 and 1.
                    LayerInc += 1

                ElseIf NumberOfVar = 3 Then

                    ' With no listfile layers, the first plot row takes over slot 0, the slot Save
                    ' reads LVECT and LTEMP from.
                    If Me.NumberOfLayersSelectedListFile = 0 And LayerInc = 0 Then
                        Me.SelectedLayers(0).LayerIndex = CInt(ListOfVar(0))
                    End If

                    'Search if the current layer is already listed()
                    For Layer = 0 To Me.SelectedLayers.Length - 1

                        ' A plot row for a layer that already has a listfile row reuses that slot.
                        ' Example: slots for layers 1 and 3, plot row for layer 3 gives LayerInc =
                        ' 1.
                        If Me.SelectedLayers(Layer).LayerIndex = CInt(ListOfVar(0)) Then
                            LayerInc = Layer
                            Exit For
                        End If

                    Next

                    ' Layer equals the array length only when the search found no match, and in
                    ' that case a new slot is needed for this layer.
                    If Layer = Me.SelectedLayers.Length And Not Me.SelectedLayers(Me.SelectedLayers.Length - 1).LayerIndex = CInt(ListOfVar(0)) Then

                        ' The array grows by one slot. The new slot's listfile fields are cleared
                        ' below, so Save's 2b loop writes nothing from it even though it lies past
                        ' N3D.
                        ReDim Preserve Me.SelectedLayers(0 To Me.SelectedLayers.Length)
                        ' The cursor now points at the new last slot. Example: one slot holding
                        ' layer 2, plot row for layer 5, so the array grows to two slots and
                        ' LayerInc becomes 1.
                        LayerInc = Me.SelectedLayers.Length - 1
                        Me.SelectedLayers(LayerInc).LayerIndex = CInt(ListOfVar(0))
                        Me.SelectedLayers(LayerInc).Temperature.LF = False
                        Me.SelectedLayers(LayerInc).VerticalWind.LF = False
                        Me.SelectedLayers(LayerInc).HorizontalWind.FormatLF = TFormatLF.Undef
                    End If

                    ' A wind flag of 1 takes the MVECT value as this layer's plot wind format; any
                    ' other value gives Undef.
                    If CInt(ListOfVar(1)) = 1 Then
                        Me.SelectedLayers(LayerInc).HorizontalWind.FormatPF = Me.AllLayersWindFormatPF
                    Else
                        Me.SelectedLayers(LayerInc).HorizontalWind.FormatPF = TFormatPF.Undef
                    End If

                    If CInt(ListOfVar(2)) = 1 Then
                        Me.SelectedLayers(LayerInc).Temperature.PF = True
                    Else
                        Me.SelectedLayers(LayerInc).Temperature.PF = False
                    End If

                    ' After the first plot row claims slot 0 with no listfile layers, the cursor
                    ' leaves 0. Without that, the next plot row would overwrite slot 0's layer
                    ' index before searching.
                    If Me.NumberOfLayersSelectedListFile = 0 And LayerInc = 0 Then
                        LayerInc += 1
                    End If

                Else


                    ' A layer row with any other field count stops the whole read: the False goes
                    ' back through ReadKeywords to Read.
                    MsgBox("Number of Variables in layers list should be either 3 or 4 not " & CStr(NumberOfVar), MsgBoxStyle.Exclamation)
                    Return (False)

                End If

        End Select


        ' Every recognised or unknown keyword other than a bad X row ends here with True, so the
        ' read continues.
        Return (True)

    End Function

    ''' <summary>
    ''' Gives the T/F spelling used for logical keywords such as LCFILES and LHDV.
    ''' </summary>
    Private Function ConvBool(ByVal b As Boolean) As String

        If b = True Then
            Return "T"
        Else
            Return "F"
        End If

    End Function

    ''' <summary>
    ''' Gives the 0/1 spelling used inside X rows.
    ''' </summary>
    Private Function ConvBoolToIntValue(ByVal b As Boolean) As String

        If b = True Then
            Return CStr(1)
        Else
            Return CStr(0)
        End If

    End Function

    ''' <summary>
    ''' Reduces a listfile format to an on/off flag for X rows: Undef gives 0, any real format gives
    ''' 1.
    ''' </summary>
    Private Function ConvFormatLFToIntValue(ByVal f As TFormatLF) As String

        If f = TFormatLF.Undef Then
            Return CStr(0)
        Else
            Return CStr(1)
        End If

    End Function

    ''' <summary>
    ''' Same reduction as ConvFormatLFToIntValue, for plot formats.
    ''' </summary>
    Private Function ConvFormatPFToIntValue(ByVal f As TFormatPF) As String

        If f = TFormatPF.Undef Then
            Return CStr(0)
        Else
            Return CStr(1)
        End If

    End Function


    ''' <summary>
    ''' The L flags for gridded variables are written from FormatLF, so an option whose LF is True
    ''' but whose format is Undef is saved as F.
    ''' </summary>
    Private Function ConvFormatLFToBoolValue(ByVal f As TFormatLF) As String

        If f = TFormatLF.Undef Then
            Return "F"
        Else
            Return "T"
        End If

    End Function

    Private Function ConvFormatPFToBoolValue(ByVal f As TFormatPF) As String

        If f = TFormatPF.Undef Then
            Return "F"
        Else
            Return "T"
        End If

    End Function

    ''' <summary>
    ''' Writes the enum's numeric value for F keywords and for FWS, and 0 for Undef.
    ''' </summary>
    Private Function ConvFormatLFToWindFormat(ByVal f As TFormatLF) As String

        If f = TFormatLF.Undef Then
            Return CStr(0)
        Else
            Return CStr(f)
        End If

    End Function

    ''' <summary>
    ''' Writes the numeric plot format for MVECT, and 0 for Undef.
    ''' </summary>
    Private Function ConvFormatPFToWindFormat(ByVal f As TFormatPF) As String

        If f = TFormatPF.Undef Then
            Return CStr(0)
        Else
            Return CStr(f)
        End If

    End Function

    ''' <summary>
    ''' Appends s2 plus CRLF to the string passed by reference; Save builds the whole file through
    ''' it before a single write.
    ''' </summary>
    Private Sub AddLineTo(ByRef s1 As String, ByVal s2 As String)
        Dim NewLine As String

        NewLine = vbCrLf

        s1 = s1 & s2 & NewLine

    End Sub

    ''' <summary>
    ''' Writes the complete control file from the current fields in the layout Read expects, group 0
    ''' to group 4, then stores it in one write. A failed write shows a message box instead of
    ''' throwing.
    ''' </summary>
    Public Sub Save(ByVal filename As String)
        Dim prtmetFileContent As String
        Dim ErrMsg As Exception
        Dim LayerInc As Integer

        prtmetFileContent = ""
        ' The wait cursor is reset at the end in every case, because the only failure point below
        ' is inside a Try that catches the exception.
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        '############### INPUT GROUP: 0 - Input and Output Files

        AddLineTo(prtmetFileContent, "PRTMET.INP      2.1             Hour Start and End Times with Seconds")
        AddLineTo(prtmetFileContent, "-------------------------------------------------------------------------------")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "                 PRTMET PROCESSOR CONTROL FILE")
        AddLineTo(prtmetFileContent, "                 -----------------------------")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "  PRTMET reads the binary meteorological data file produced by CALMET")
        AddLineTo(prtmetFileContent, "  (CALMET.DAT), and reports selected information in formats amenable to")
        AddLineTo(prtmetFileContent, "  quantitative analysis, QA review, or visualization.")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "-------------------------------------------------------------------------------")
        AddLineTo(prtmetFileContent, "                                        a")
        AddLineTo(prtmetFileContent, "INPUT GROUP: 0 -- Input and Output Files")
        AddLineTo(prtmetFileContent, "--------------")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "     Default Name  Type          File Name")
        AddLineTo(prtmetFileContent, "     ------------  ----          ---------")
        ' The trimmed met path goes through Utils.GetShortPathName with the WindowsXP length
        ' option; the file's own note caps path names at 132 characters.
        AddLineTo(prtmetFileContent, "     CALMET.DAT    input     ! METDAT  = " & Utils.GetShortPathName(Trim(Me.MetFile), Utils.DirectoryPathLength.WindowsXP) & "  !")
        AddLineTo(prtmetFileContent, "     PRTMET.LST    output    ! RUNLST  = " & Me.ListOutputFile & "      !")
        AddLineTo(prtmetFileContent, "     PRTTIME.DAT   output    ! PRTTIME  = " & Me.TimeSerieOutputFile & "      !")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "     Note: PRTTIME is a time-series file created only if a single point is")
        AddLineTo(prtmetFileContent, "     selected for processing/printing in Input Group 1.  2D and 3D variables")
        AddLineTo(prtmetFileContent, "     specified in Input Group 2 are written each timestep for this point.")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "     All file names will be converted to lower case if LCFILES = T")
        AddLineTo(prtmetFileContent, "     Otherwise, if LCFILES = F, file names will be converted to UPPER CASE")
        AddLineTo(prtmetFileContent, "     (LCFILES)                  Default: T      ! LCFILES = " & ConvBool(Me.ConvertFileNameToLowerCase) & "     !")
        AddLineTo(prtmetFileContent, "        T = lower case")
        AddLineTo(prtmetFileContent, "        F = UPPER CASE")
        AddLineTo(prtmetFileContent, "   ")
        AddLineTo(prtmetFileContent, "     NOTE: File/path names can be up to 132 characters in length")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "-------------")
        AddLineTo(prtmetFileContent, "   a")
        AddLineTo(prtmetFileContent, "     Additional output files may be defined in Input Groups 3 and 4 when ")
        AddLineTo(prtmetFileContent, "     specific snapshot plots or average field plots are requested.")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "!END!")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "--------------------------------------------------------------------------------")
        AddLineTo(prtmetFileContent, "")

        '############### INPUT GROUP: 1 - Run control parameters

        AddLineTo(prtmetFileContent, "INPUT GROUP: 1 -- Run control parameters")
        AddLineTo(prtmetFileContent, "--------------")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "--- Processing Period ---")
        AddLineTo(prtmetFileContent, "")
        ' The date parts come from ProcPeriodStartDate, not from the private year, month and day
        ' fields, which only Read uses.
        AddLineTo(prtmetFileContent, "     Starting date:   Year (IBYR) -- No default       ! IBYR  = " & CStr(Me.ProcPeriodStartDate.Year) & "  !")
        AddLineTo(prtmetFileContent, "                     Month (IBMO) -- No default       ! IBMO  = " & CStr(Me.ProcPeriodStartDate.Month) & "  !")
        AddLineTo(prtmetFileContent, "                       Day (IBDY) -- No default       ! IBDY  = " & CStr(Me.ProcPeriodStartDate.Day) & "  !")
        AddLineTo(prtmetFileContent, "                      Hour (IBHR) -- No default       ! IBHR  = " & CStr(Me.ProcPeriodStartTime.Hour) & "  !")
        ' Minutes and seconds are combined into one count. Example: Min = 1 and sec = 30 gives
        ' IBSEC = 90.
        AddLineTo(prtmetFileContent, "                   Second (IBSEC) -- No default       ! IBSEC = " & CStr(Me.ProcPeriodStartTime.Min * 60 + Me.ProcPeriodStartTime.sec) & "  !")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "     Ending date:     Year (IEYR) -- No default       ! IEYR  = " & CStr(Me.ProcPeriodEndDate.Year) & "  !")
        AddLineTo(prtmetFileContent, "                     Month (IEMO) -- No default       ! IEMO  = " & CStr(Me.ProcPeriodEndDate.Month) & "  !")
        AddLineTo(prtmetFileContent, "                       Day (IEDY) -- No default       ! IEDY  = " & CStr(Me.ProcPeriodEndDate.Day) & "  !")
        AddLineTo(prtmetFileContent, "                      Hour (IEHR) -- No default       ! IEHR  = " & CStr(Me.ProcPeriodEndTime.Hour) & "  !")
        AddLineTo(prtmetFileContent, "                   Second (IESEC) -- No default       ! IESEC = " & CStr(Me.ProcPeriodEndTime.Min * 60 + Me.ProcPeriodEndTime.sec) & "  !")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, " ---------------")
        AddLineTo(prtmetFileContent, "     NOTE:  The date/time is in the base time zone of the CALMET run.")
        AddLineTo(prtmetFileContent, "            (always UTC if the METDAT file is 3D.DAT)")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "--- Processing Options ---")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "     Time interval between printed/plotted fields:")
        AddLineTo(prtmetFileContent, "     (number of CALMET output timesteps)")
        AddLineTo(prtmetFileContent, "     Enter 1 to print every timestep, enter 2 to")
        AddLineTo(prtmetFileContent, "     print every second timestep, etc.")
        ' Each keyword line has the form "! KEY = value !", which is the form Read picks up.
        AddLineTo(prtmetFileContent, "     (ICHR)                     Default: 1      ! ICHR = " & CStr(Me.TimeIntervalBetweenFields) & "  !")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "     Portion of meteorological grid to print/plot")
        AddLineTo(prtmetFileContent, "     Enter beginning (NBX, NBY) and ending (NEX, NEY)")
        AddLineTo(prtmetFileContent, "     cell indices (enter 0 to indicate entire grid).")
        AddLineTo(prtmetFileContent, "     For MM5 processing: indices refer to the original MM5 grid.")
        AddLineTo(prtmetFileContent, "     (NBX)                      Default: 0      ! NBX = " & CStr(Me.MetGridBeginCell(0)) & "  !")
        AddLineTo(prtmetFileContent, "     (NBY)                      Default: 0      ! NBY = " & CStr(Me.MetGridBeginCell(1)) & "  !")
        AddLineTo(prtmetFileContent, "     (NEX)                      Default: 0      ! NEX = " & CStr(Me.MetGridEndCell(0)) & "  !")
        AddLineTo(prtmetFileContent, "     (NEY)                      Default: 0      ! NEY = " & CStr(Me.MetGridEndCell(1)) & "  !")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "     Note: If only one gridpoint is specified, variables selected in")
        AddLineTo(prtmetFileContent, "     Input Group 2 are written to a separate time-series output file")
        AddLineTo(prtmetFileContent, "     defined in Input Group 0.")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "     Option to average met grid cells selected, with output to")
        AddLineTo(prtmetFileContent, "     time-series file defined in Input Group 0.")

        ' MCELLAVG is written as 1 or 0, which Read maps back with its zero test.
        If Me.AverageSelectedCells = True Then
            AddLineTo(prtmetFileContent, "          (MCELLAVG)                 Default: 0      ! MCELLAVG = 1  !")
        Else
            AddLineTo(prtmetFileContent, "          (MCELLAVG)                 Default: 0      ! MCELLAVG = 0  !")
        End If
        AddLineTo(prtmetFileContent, "            0:  Do not average across selected cells")
        AddLineTo(prtmetFileContent, "            1:  Average across selected cells and report as single")
        AddLineTo(prtmetFileContent, "             gridpoint(Time - series)")
        AddLineTo(prtmetFileContent, "     ")
        AddLineTo(prtmetFileContent, "     ")
        AddLineTo(prtmetFileContent, "     --- Additional instructions for processing a 3D.DAT data file ---")
        AddLineTo(prtmetFileContent, "     ")
        AddLineTo(prtmetFileContent, "     Time interval between 3D.DAT data fields")
        ' TimeInterval is written as stored, with no numeric formatting.
        AddLineTo(prtmetFileContent, "          (NSECDT3D)                 Default: 3600   ! NSECDT3D = " & Me.TimeInterval & "  !")
        AddLineTo(prtmetFileContent, "     ")
        AddLineTo(prtmetFileContent, "          Interpretation of time periods in 3D.DAT file")

        ' True is written as 0 and False as 1, the inverse of Read's ITIME3D case.
        If Me.ActualPeriodUsed = True Then
            AddLineTo(prtmetFileContent, "          (ITIME3D)                  Default: 0      ! ITIME3D = 0  !")
        Else
            AddLineTo(prtmetFileContent, "          (ITIME3D)                  Default: 0      ! ITIME3D = 1  !")
        End If
        AddLineTo(prtmetFileContent, "            0:  Actual period from begin/end time pair or")
        AddLineTo(prtmetFileContent, "                instantaneous if only a single time is available")
        AddLineTo(prtmetFileContent, "            1:  Full time interval between fields, with new begin")
        AddLineTo(prtmetFileContent, "                time computed from end time in file")
        AddLineTo(prtmetFileContent, "     ")
        AddLineTo(prtmetFileContent, "     --- Plot-file Output Format Option ---")
        AddLineTo(prtmetFileContent, "     ")
        AddLineTo(prtmetFileContent, "          Output files created for making plots can be structured to be")
        AddLineTo(prtmetFileContent, "          compatible with the SURFER graphics system used in CALVIEW, or")
        AddLineTo(prtmetFileContent, "          ArcMap/ArcGIS mapping and analysis software.  Types of files")
        AddLineTo(prtmetFileContent, "     include:")
        AddLineTo(prtmetFileContent, "              * 2D grid of data for contour and image(tile) plots     (RASTER files)")
        AddLineTo(prtmetFileContent, "              * List of cell locations with wind speed and direction  (VECTOR files)")
        AddLineTo(prtmetFileContent, "              * List of locations and data, (e.g., surface stations)  (POST files)")
        AddLineTo(prtmetFileContent, "     ")
        AddLineTo(prtmetFileContent, "              CALVIEW/SURFER applications: ")
        AddLineTo(prtmetFileContent, "                RASTER files use the SURFER ASCII or Binary format (.GRD)")
        AddLineTo(prtmetFileContent, "                VECTOR files use a format specifically designed for SURFER (.VEC)")
        AddLineTo(prtmetFileContent, "                POST files use a generic tabulated data format (.DAT)")
        AddLineTo(prtmetFileContent, "     ")
        AddLineTo(prtmetFileContent, "              ArcMap/ArcGIS applications: ")
        AddLineTo(prtmetFileContent, "                RASTER files use the ESRI ASCII Grid (.ASC) format")
        AddLineTo(prtmetFileContent, "                VECTOR files use a comma-separated-varible format (VEC.CSV)")
        AddLineTo(prtmetFileContent, "                POST files use comma-separated-varible fields (.CSV)")
        AddLineTo(prtmetFileContent, "     ")
        AddLineTo(prtmetFileContent, "          Format for Plotfiles")
        ' CInt here throws if CompatPlotIndex holds non-numeric text.
        AddLineTo(prtmetFileContent, "          (PLOTFM)                   Default: 1      ! PLOTFM = " & CStr(CInt(Me.CompatPlotIndex)) & " !")
        AddLineTo(prtmetFileContent, "                1 = CALVIEW/SURFER compatible format (.GRD, .DAT)")
        AddLineTo(prtmetFileContent, "                2 = ArcMap/ArcGIS compatible format  (.ASC, .CSV)")
        AddLineTo(prtmetFileContent, "     ")
        AddLineTo(prtmetFileContent, "             !END!")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "--------------------------------------------------------------------------------")
        AddLineTo(prtmetFileContent, "")

        '############### INPUT GROUP: 2 - Listfile Output Options

        AddLineTo(prtmetFileContent, "INPUT GROUP: 2 -- Listfile Output Options")
        AddLineTo(prtmetFileContent, "--------------")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "-------------")
        AddLineTo(prtmetFileContent, "Subgroup (2a)")
        AddLineTo(prtmetFileContent, "-------------")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "     Print CALMET header run variables")
        AddLineTo(prtmetFileContent, "     (e.g., grid definition, ...)?")
        ' The header and control-file-image flags are written from their LF fields.
        AddLineTo(prtmetFileContent, "     (LHDV)                     Default: T      ! LHDV = " & ConvBool(Me.HeaderVar.LF) & "  !")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "     Print full CALMET control file image?")
        AddLineTo(prtmetFileContent, "     (LMETCF)                   Default: F      ! LMETCF = " & ConvBool(Me.ControlFileImage.LF) & "  !")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "     Print meteorological station (X, Y)")
        AddLineTo(prtmetFileContent, "     coordinates?")
        AddLineTo(prtmetFileContent, "     (LSFC)  surface            Default: F      ! LSFC = " & ConvBool(Me.Surface.LF) & "  !")
        AddLineTo(prtmetFileContent, "     (LUPC)  upper air          Default: F      ! LUPC = " & ConvBool(Me.UpperAir.LF) & "  !")
        AddLineTo(prtmetFileContent, "     (LPRC)  precipitation      Default: F      ! LPRC = " & ConvBool(Me.Precipitation.LF) & "  !")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "     Print nearest surface station ID for")
        AddLineTo(prtmetFileContent, "     each grid point?")
        AddLineTo(prtmetFileContent, "     (LNEARS)                   Default: F      ! LNEARS = " & ConvBool(Me.NearestSurfStation.LF) & "  !")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "     Print surface meteorological data?")
        AddLineTo(prtmetFileContent, "     (temp, rho, SW rad, rh, precip code)")
        AddLineTo(prtmetFileContent, "     (LSURF)                    Default: F      ! LSURF = " & ConvBool(Me.File3DDat.LF) & "  !")
        AddLineTo(prtmetFileContent, "")

        AddLineTo(prtmetFileContent, "     Print 2-D gridded domain characteristics?")
        ' LLI, LLU, LTE and LZ0 are derived from FormatLF rather than from LF, so they agree with
        ' the F keywords that follow.
        AddLineTo(prtmetFileContent, "     (LLI)  Leaf Area Index     Default: F      ! LLI = " & ConvFormatLFToBoolValue(Me.LeafAreaIndex.FormatLF) & "  !")
        AddLineTo(prtmetFileContent, "     (LLU)  Landuse             Default: F      ! LLU = " & ConvFormatLFToBoolValue(Me.LandUse.FormatLF) & "  !")
        AddLineTo(prtmetFileContent, "     (LTE)  Terrain             Default: F      ! LTE = " & ConvFormatLFToBoolValue(Me.Terrain.FormatLF) & "  !")
        AddLineTo(prtmetFileContent, "     (LZ0)  Roughness           Default: F      ! LZ0 = " & ConvFormatLFToBoolValue(Me.Roughness.FormatLF) & "  !")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "     Format used when printing gridded domain characteristics")
        AddLineTo(prtmetFileContent, "     (used only if corresponding LLI,LLU,LTE,LZ0 is true)")
        AddLineTo(prtmetFileContent, "        0 = use self-scaling exponential format")
        AddLineTo(prtmetFileContent, "        1 = use fixed decimal format")
        ' Example: LeafAreaIndex.FormatLF set to a format with value 1 writes FLI = 1; Undef
        ' writes FLI = 0.
        AddLineTo(prtmetFileContent, "     (FLI)  Leaf Area Index     Default: 0      ! FLI = " & ConvFormatLFToWindFormat(Me.LeafAreaIndex.FormatLF) & "  !")
        AddLineTo(prtmetFileContent, "     (FLU)  Landuse             Default: 0      ! FLU = " & ConvFormatLFToWindFormat(Me.LandUse.FormatLF) & "  !")
        AddLineTo(prtmetFileContent, "     (FTE)  Terrain             Default: 0      ! FTE = " & ConvFormatLFToWindFormat(Me.Terrain.FormatLF) & "  !")
        AddLineTo(prtmetFileContent, "     (FZ0)  Roughness           Default: 0      ! FZ0 = " & ConvFormatLFToWindFormat(Me.Roughness.FormatLF) & "  !")
        AddLineTo(prtmetFileContent, "")

        AddLineTo(prtmetFileContent, "     Print 2-D gridded meteorological data?")
        ' The six meteorological L flags also come from FormatLF, so Read's FSTAB to FPRAT cases
        ' must have kept the formats for these to be T.
        AddLineTo(prtmetFileContent, "     (LSTAB)  PG stability      Default: F      ! LSTAB = " & ConvFormatLFToBoolValue(Me.PGStability.FormatLF) & "  !")
        AddLineTo(prtmetFileContent, "     (LUSTR)  u-star            Default: F      ! LUSTR = " & ConvFormatLFToBoolValue(Me.UStar.FormatLF) & "  !")
        AddLineTo(prtmetFileContent, "     (LMOLN)  Monin-Obukhov L   Default: F      ! LMOLN = " & ConvFormatLFToBoolValue(Me.MoninObukhov.FormatLF) & "  !")
        AddLineTo(prtmetFileContent, "     (LWSTR)  w-star            Default: F      ! LWSTR = " & ConvFormatLFToBoolValue(Me.WStar.FormatLF) & "  !")
        AddLineTo(prtmetFileContent, "     (LMXHT)  mixing ht         Default: F      ! LMXHT = " & ConvFormatLFToBoolValue(Me.MixingHeight.FormatLF) & "  !")
        AddLineTo(prtmetFileContent, "     (LPRAT)  precip. rate      Default: F      ! LPRAT = " & ConvFormatLFToBoolValue(Me.PrecipRate.FormatLF) & "  !")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "     Format used when printing 2-D gridded meteorological data")
        AddLineTo(prtmetFileContent, "     (used only if corresponding LSTAB,LUSTR,LMOLN,LWSTR,LMXHT,LPRAT")
        AddLineTo(prtmetFileContent, "      is true)")
        AddLineTo(prtmetFileContent, "        0 = use self-scaling exponential format")
        AddLineTo(prtmetFileContent, "        1 = use fixed decimal format")
        AddLineTo(prtmetFileContent, "     (FSTAB)  PG stability      Default: 0      ! FSTAB = " & ConvFormatLFToWindFormat(Me.PGStability.FormatLF) & "  !")
        AddLineTo(prtmetFileContent, "     (FUSTR)  u-star            Default: 0      ! FUSTR = " & ConvFormatLFToWindFormat(Me.UStar.FormatLF) & "  !")
        AddLineTo(prtmetFileContent, "     (FMOLN)  Monin-Obukhov L   Default: 0      ! FMOLN = " & ConvFormatLFToWindFormat(Me.MoninObukhov.FormatLF) & "  !")
        AddLineTo(prtmetFileContent, "     (FWSTR)  w-star            Default: 0      ! FWSTR = " & ConvFormatLFToWindFormat(Me.WStar.FormatLF) & "  !")
        AddLineTo(prtmetFileContent, "     (FMXHT)  mixing ht         Default: 0      ! FMXHT = " & ConvFormatLFToWindFormat(Me.MixingHeight.FormatLF) & "  !")
        AddLineTo(prtmetFileContent, "     (FPRAT)  precip. rate      Default: 0      ! FPRAT = " & ConvFormatLFToWindFormat(Me.PrecipRate.FormatLF) & "  !")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "     Present wind data as speed and direction?")
        ' WindSpeedDirOrUV is written as its raw integer.
        AddLineTo(prtmetFileContent, "     (IPWS)                     Default: 1      ! IPWS = " & CStr(Me.WindSpeedDirOrUV) & "  !")
        AddLineTo(prtmetFileContent, "        0 = present as U,V components")
        AddLineTo(prtmetFileContent, "        1 = present as wind speed, direction")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "     Scale factor to convert wind speed from m/s to other units")
        ' WSFAC is always written as 1.0, and Read has no case for it.
        AddLineTo(prtmetFileContent, "     (WSFAC)                    Default: 1.0    ! WSFAC = 1.0  !")
        AddLineTo(prtmetFileContent, "        1.0   = m/s")
        AddLineTo(prtmetFileContent, "        1.944 = to knots")
        AddLineTo(prtmetFileContent, "        2.237 = to mph")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "     Format used when printing wind speeds")
        AddLineTo(prtmetFileContent, "        0 = use self-scaling exponential format")
        AddLineTo(prtmetFileContent, "        1 = use fixed decimal format")
        ' FWS is the all-layer wind format that was read or chosen, whatever flag slot 0 holds.
        AddLineTo(prtmetFileContent, "     (FWS)                      Default: 0      ! FWS = " & ConvFormatLFToWindFormat(Me.AllLayersWindFormatLF) & "  !")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "     Number of layers of 3-D meteorological data printed")
        AddLineTo(prtmetFileContent, "     (Identify data for each layer in Subgroup 2b)")
        ' N3D comes before the 2b rows so that Read sizes SelectedLayers before any listfile row
        ' arrives.
        AddLineTo(prtmetFileContent, "     (N3D)                      Default: 0      ! N3D = " & CStr(Me.NumberOfLayersSelectedListFile) & "  !")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "!END!")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "-------------")
        AddLineTo(prtmetFileContent, "Subgroup (2b)")
        AddLineTo(prtmetFileContent, "-------------")
        AddLineTo(prtmetFileContent, "                                                    a,b")
        AddLineTo(prtmetFileContent, "           DATA FOR EACH LAYER PRINTED (N3D entries)")
        AddLineTo(prtmetFileContent, "           -----------------------------------------")
        AddLineTo(prtmetFileContent, "                     c")
        AddLineTo(prtmetFileContent, "                  U,V")
        AddLineTo(prtmetFileContent, "                   or")
        AddLineTo(prtmetFileContent, "       LAYER     WS,WD       W    TEMPERATURE")
        AddLineTo(prtmetFileContent, "       -----     -----     -----     -----")
        ' With no listfile layers a single row delimited by asterisks is written. Otherwise there
        ' is one "!"-delimited row per slot, each ending with its own !END!.
        If Me.NumberOfLayersSelectedListFile = 0 Then
            AddLineTo(prtmetFileContent, "* X =    0,        0,        0,        0      *  *END*")
        Else
            ' Slots 0 to N3D - 1 must exist. Read guarantees this through its N3D case, and any
            ' other code changing the count must resize SelectedLayers too.
            For LayerInc = 0 To Me.NumberOfLayersSelectedListFile - 1
                ' Example: slot for layer 2 with a wind format, no vertical wind and temperature
                ' on gives "! X =    2,        1,        0,        1      !  !END!".
                AddLineTo(prtmetFileContent, "! X =    " & Me.SelectedLayers(LayerInc).LayerIndex & ",        " & ConvFormatLFToIntValue(Me.SelectedLayers(LayerInc).HorizontalWind.FormatLF) & ",        " & ConvBoolToIntValue(Me.SelectedLayers(LayerInc).VerticalWind.LF) & ",        " & ConvBoolToIntValue(Me.SelectedLayers(LayerInc).Temperature.LF) & "      !  !END!")
            Next LayerInc
        End If
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "-------------")
        AddLineTo(prtmetFileContent, "    a")
        AddLineTo(prtmetFileContent, "     0 = do not print this variable for this layer")
        AddLineTo(prtmetFileContent, "     1 = print this variable for this level")
        AddLineTo(prtmetFileContent, "    b")
        AddLineTo(prtmetFileContent, "     Each line is treated as a separate input subgroup and therefore")
        AddLineTo(prtmetFileContent, "     must end with an input group terminator.")
        AddLineTo(prtmetFileContent, "    c")
        AddLineTo(prtmetFileContent, "     U,V or WS,WD format is selected by variable IPWS")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "--------------------------------------------------------------------------------")
        AddLineTo(prtmetFileContent, "")

        '############### INPUT GROUP: 3 - Snapshot Output Plotfiles

        AddLineTo(prtmetFileContent, "INPUT GROUP: 3 -- Snapshot Output Plotfiles")
        AddLineTo(prtmetFileContent, "--------------")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "-------------")
        AddLineTo(prtmetFileContent, "Subgroup (3a)")
        AddLineTo(prtmetFileContent, "-------------")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "     Automatically generated snapshot plotfiles")
        AddLineTo(prtmetFileContent, "     ------------------------------------------")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "     Snapshot plotfiles can be created automatically for each CALMET layer, and")
        AddLineTo(prtmetFileContent, "     each timestep in the processing period identified in Group 1.  The plotfiles")
        AddLineTo(prtmetFileContent, "     are compatible with the CALVIEW/SURFER graphics system or ArcMap/ArcGIS (see")
        AddLineTo(prtmetFileContent, "     Input Group 1) and are given names that include the date-time and model layer.")
        AddLineTo(prtmetFileContent, "     Filenames are of the form")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "     yyyy_Mmm_Ddd_hhmm(UTC+hhmm)_Lzz_tMIN.* or")
        AddLineTo(prtmetFileContent, "     yyyy_Mmm_Ddd_hhmm(UTC+hhmm)_Lzz_tHR.*  where")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "     yyyy       = Year (Base Time Zone)")
        AddLineTo(prtmetFileContent, "     mm         = Month (Base Time Zone)")
        AddLineTo(prtmetFileContent, "     dd         = Day (Base Time Zone)")
        AddLineTo(prtmetFileContent, "     hhmm       = Start of Timestep: Hour & Minute (Base Time Zone)")
        AddLineTo(prtmetFileContent, "     (UTC+hhmm) = Base Time Zone definition (e.g. EST = UTC-0500)")
        AddLineTo(prtmetFileContent, "     zz         = CALMET layer (00 for 2D variables)")
        AddLineTo(prtmetFileContent, "     t          = Length of timestep (e.g., 1HR or 5MIN or 30MIN etc.)")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "     Create automatic plotfiles for each timestep?")
        ' LVECT and LTEMP come from slot 0's plot-side fields. Slot 0 must therefore exist even
        ' when no layers are selected.
        AddLineTo(prtmetFileContent, "        (LVECT)  Wind Vectors  (*.wsp,*.wdr)    Default: F      ! LVECT = " & ConvFormatPFToBoolValue(Me.SelectedLayers(0).HorizontalWind.FormatPF) & "  !")
        AddLineTo(prtmetFileContent, "                               (*wsp.asc,*wdr.asc)")
        AddLineTo(prtmetFileContent, "                     -- or --  (*.usp,*.vsp)")
        AddLineTo(prtmetFileContent, "                               (*usp.asc,*vsp.asc)")
        AddLineTo(prtmetFileContent, "                     -- or --  (*.vec)")
        AddLineTo(prtmetFileContent, "                               (*vec.csv)")
        AddLineTo(prtmetFileContent, "        (LTEMP)  Temperature   (*.deg)          Default: F      ! LTEMP = " & ConvBool(Me.SelectedLayers(0).Temperature.PF) & "  !")
        AddLineTo(prtmetFileContent, "                               (*deg.asc)")
        ' The snapshot flags for precipitation, mixing height and stability come from the PF
        ' fields that Read fills from LPREC, LMIXH and LIPGT.
        AddLineTo(prtmetFileContent, "        (LPREC)  Precipitation (*.prc)          Default: F      ! LPREC = " & ConvBool(Me.PrecipRate.PF) & "  !")
        AddLineTo(prtmetFileContent, "                               (*prc.asc)")
        AddLineTo(prtmetFileContent, "        (LMIXH)  Mixing Height (*.mix)          Default: F      ! LMIXH = " & ConvBool(Me.MixingHeight.PF) & "  !")
        AddLineTo(prtmetFileContent, "                               (*mix.asc)")
        AddLineTo(prtmetFileContent, "        (LIPGT)  PGT Stability (*.pgt)          Default: F      ! LIPGT = " & ConvBool(Me.PGStability.PF) & "  !")
        AddLineTo(prtmetFileContent, "                               (*pgt.asc)")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "     Force snapshot CALVIEW/SURFER (GRD)  files to be ASCII (text), otherwise files")
        AddLineTo(prtmetFileContent, "     containing non-integer data will be written as BINARY")
        AddLineTo(prtmetFileContent, "     to reduce file size.  (Only applies to PLOTFM = 1)")
        AddLineTo(prtmetFileContent, "     (LSNAPTXT)                                 Default: T      ! LSNAPTXT = " & ConvBool(Me.IsOutputFormatAllText) & "  !")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "     Type of file created for the Wind Vector option")
        ' MVECT is written before subgroup 3b, so on reading the plot rows can copy it.
        AddLineTo(prtmetFileContent, "     (MVECT)                                    Default: 0      ! MVECT = " & ConvFormatPFToWindFormat(Me.AllLayersWindFormatPF) & "  !")
        AddLineTo(prtmetFileContent, "        0   = *.vec               (CALVIEW/SURFER file)")
        AddLineTo(prtmetFileContent, "              *vec.csv            (ArcMap/ArcGIS file)")
        AddLineTo(prtmetFileContent, "        1   = *.wsp,    *.wdr     (speed and direction CALVIEW/SURFER GRD files)")
        AddLineTo(prtmetFileContent, "              *wsp.asc, *wdr.asc  (speed and direction ArcMap/ArcGIS ASC files)")
        AddLineTo(prtmetFileContent, "        2   = *.usp,    *.vsp     (U and V speed CALVIEW/SURFER GRD files)")
        AddLineTo(prtmetFileContent, "              *usp.asc, *vsp.asc  (U and V speed ArcMap/ArcGIS ASC files)")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "        Step for points posted in the VEC (MVECT=0) format plot file for")
        AddLineTo(prtmetFileContent, "     winds.  The default (VECSTEP=0) computes a step that results in")
        AddLineTo(prtmetFileContent, "     no more than 45 points along each axis.  Use VECSTEP>0 to force the")
        AddLineTo(prtmetFileContent, "     VEC plot file to use a particular stepping interval.")
        ' SteppingIntervalIndex is written as stored, as a string.
        AddLineTo(prtmetFileContent, "     (VECSTEP)                                  Default: 0      ! VECSTEP = " & Me.SteppingIntervalIndex & " !")
        AddLineTo(prtmetFileContent, " ")
        AddLineTo(prtmetFileContent, "        VECSTEP=0  Compute step internally")
        AddLineTo(prtmetFileContent, "        VECSTEP=1  Post wind vector at every cell")
        AddLineTo(prtmetFileContent, "        VECSTEP=2  Post wind vector at every second cell (skip 1)")
        AddLineTo(prtmetFileContent, "        VECSTEP=3  Post wind vector at every third cell (skip 2)")
        AddLineTo(prtmetFileContent, "        VECSTEP=n  Post wind vector at every nth cell (skip n-1)")
        AddLineTo(prtmetFileContent, " ")
        AddLineTo(prtmetFileContent, "     Number of layers of 3-D meteorological data written to plot files.")
        AddLineTo(prtmetFileContent, "     (Identify layers in Subgroup 3b)")
        AddLineTo(prtmetFileContent, "     If set to 0, only layer 1 is provided.")
        ' NZPLOT is written from the stored count. It decides only between the placeholder row and
        ' the loop below; the loop emits one row per slot that has a plot flag.
        AddLineTo(prtmetFileContent, "     (NZPLOT)                                   Default: 0      ! NZPLOT = " & CStr(Me.NumberOfLayersSelectedPlotFile) & "  !")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "     Explicitly defined snapshot plotfiles")
        AddLineTo(prtmetFileContent, "     -------------------------------------")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "     Specific snapshot plotfiles can also be created for selected CALMET layers")
        AddLineTo(prtmetFileContent, "     and timesteps in the processing period identified in Group 1.  Plotfiles")
        AddLineTo(prtmetFileContent, "     are compatible with the SURFER graphics system and are given names by the")
        AddLineTo(prtmetFileContent, "     user.")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "     Number of snapshot plotfiles explicitly defined in Subgroup 3c")
        AddLineTo(prtmetFileContent, "     (NSNAP)                                    Default: 0      ! NSNAP = " & CStr(Me.NumberOfSnapShots) & "  !")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "!END!")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "-------------")
        AddLineTo(prtmetFileContent, "Subgroup (3b)")
        AddLineTo(prtmetFileContent, "-------------")
        AddLineTo(prtmetFileContent, "                                                        a,b")
        AddLineTo(prtmetFileContent, "           LAYERS AUTOMATICALLY PLOTTED (NZPLOT entries)")
        AddLineTo(prtmetFileContent, "           ---------------------------------------------")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "       LAYER     WIND     TEMPERATURE")
        AddLineTo(prtmetFileContent, "       -----     ----     -----------")
        ' With NZPLOT = 0 only an asterisk-delimited placeholder row is written, so plot flags
        ' held in the slots are not saved.
        If Me.NumberOfLayersSelectedPlotFile = 0 Then
            AddLineTo(prtmetFileContent, "* X =    0,        0,          0      *  *END*")
        Else
            ' Plot rows are the slots of the same array used for listfile rows that carry a plot
            ' flag, as Read puts each plot row in the slot of its layer.
            For LayerInc = 0 To Me.SelectedLayers.Length - 1
                ' A slot is written when its plot wind format is set or its plot temperature is
                ' on. Example: layer 5 with wind Undef and temperature on gives "! X =    5,
                ' 0,          1      !  !END!".
                If Me.SelectedLayers(LayerInc).HorizontalWind.FormatPF <> TFormatPF.Undef Or Me.SelectedLayers(LayerInc).Temperature.PF Then
                    AddLineTo(prtmetFileContent, "! X =    " & Me.SelectedLayers(LayerInc).LayerIndex & ",        " & ConvFormatPFToIntValue(Me.SelectedLayers(LayerInc).HorizontalWind.FormatPF) & ",          " & ConvBoolToIntValue(Me.SelectedLayers(LayerInc).Temperature.PF) & "      !  !END!")
                End If
            Next LayerInc
        End If
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "-------------")
        AddLineTo(prtmetFileContent, "    a")
        AddLineTo(prtmetFileContent, "     0 = do not print this variable for this layer")
        AddLineTo(prtmetFileContent, "     1 = print this variable for this level")
        AddLineTo(prtmetFileContent, "    b")
        AddLineTo(prtmetFileContent, "     Each line is treated as a separate input subgroup and therefore")
        AddLineTo(prtmetFileContent, "     must end with an input group terminator.")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "-------------")
        AddLineTo(prtmetFileContent, "Subgroup (3c)")
        AddLineTo(prtmetFileContent, "-------------")
        AddLineTo(prtmetFileContent, "                                                              a,b")
        AddLineTo(prtmetFileContent, "           EXPLICIT SNAPSHOT DEFINITION (NSNAP 2-line entries)")
        AddLineTo(prtmetFileContent, "           ---------------------------------------------------")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "             Layer  Timestep (position in processing period)")
        AddLineTo(prtmetFileContent, "             -----  --------")
        AddLineTo(prtmetFileContent, "")
        ' Subgroups 3c and 4b always get these fixed starred example lines; Read has no case for
        ' FILESNAP, MIXH, FILEMEAN or TEMP.
        AddLineTo(prtmetFileContent, "* FILESNAP =   mixht1.grd  *")
        AddLineTo(prtmetFileContent, "* MIXH     =   1,     3    *  *END*")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "-------------")
        AddLineTo(prtmetFileContent, "    a")
        AddLineTo(prtmetFileContent, "     Enter information for each of the NSNAP plotfiles in 2-line groups.")
        AddLineTo(prtmetFileContent, "     One line identifies the filename (FILESNAP = outfile), and the")
        AddLineTo(prtmetFileContent, "     other line defines the type of snapshot and the layer & timestep.")
        AddLineTo(prtmetFileContent, "     The type (e.g., MIXH =) must be one of the following:")
        AddLineTo(prtmetFileContent, "         VECT = wind field (vector plot)")
        AddLineTo(prtmetFileContent, "         UVEL = u-component of the wind (contour plot)")
        AddLineTo(prtmetFileContent, "         VVEL = v-component of the wind (contour plot)")
        AddLineTo(prtmetFileContent, "         WVEL = w-component of the wind (contour plot)")
        AddLineTo(prtmetFileContent, "         TEMP = temperature (contour plot)")
        AddLineTo(prtmetFileContent, "         WDIR = wind direction (contour plot)")
        AddLineTo(prtmetFileContent, "         WSPE = wind speed (contour plot)")
        AddLineTo(prtmetFileContent, "         IPGT = PG stability class (contour plot)")
        AddLineTo(prtmetFileContent, "         USTA = friction velocity u-star (contour plot)")
        AddLineTo(prtmetFileContent, "         MONL = Monin-Obukhov length (contour plot)")
        AddLineTo(prtmetFileContent, "         WSTA = convective velocity w-star (contour plot)")
        AddLineTo(prtmetFileContent, "         MIXH = mixing height (contour plot)")
        AddLineTo(prtmetFileContent, "         PREC = precipitation rate (contour plot)")
        AddLineTo(prtmetFileContent, "    b")
        AddLineTo(prtmetFileContent, "     Each pair of lines is treated as a separate input subgroup and")
        AddLineTo(prtmetFileContent, "     therefore must end with an input group terminator.")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "--------------------------------------------------------------------------------")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "")

        '############### INPUT GROUP: 4 - Average Field Output Plotfiles

        AddLineTo(prtmetFileContent, "INPUT GROUP: 4 -- Average Field Output Plotfiles")
        AddLineTo(prtmetFileContent, "--------------")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "-------------")
        AddLineTo(prtmetFileContent, "Subgroup (4a)")
        AddLineTo(prtmetFileContent, "-------------")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "     Number of average field plotfiles")
        ' NMEAN, IBEGAV and IENDAV are always written with these constant values.
        AddLineTo(prtmetFileContent, "     (NMEAN)                    Default: 0      ! NMEAN = 0 !")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "     Time period to begin averaging")
        AddLineTo(prtmetFileContent, "     (timestep within processing period)")
        AddLineTo(prtmetFileContent, "     (IBEGAV)                   Default: 1      ! IBEGAV = 1 !")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "    Time period to end averaging")
        AddLineTo(prtmetFileContent, "     (timestep within processing period)")
        AddLineTo(prtmetFileContent, "     (IENDAV)                   Default: 1      ! IENDAV = 1 !")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "!END!")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "-------------")
        AddLineTo(prtmetFileContent, "Subgroup (4b)")
        AddLineTo(prtmetFileContent, "-------------")
        AddLineTo(prtmetFileContent, "                                                        a,b")
        AddLineTo(prtmetFileContent, "          AVERAGE PLOT DEFINITION (NMEAN 2-line entries)")
        AddLineTo(prtmetFileContent, "          ----------------------------------------------")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "             Layer")
        AddLineTo(prtmetFileContent, "             -----")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "* FILEMEAN =   t1_20.grd    *")
        AddLineTo(prtmetFileContent, "* TEMP     =   1            *  *END*")
        AddLineTo(prtmetFileContent, "")
        AddLineTo(prtmetFileContent, "-------------")
        AddLineTo(prtmetFileContent, "    a")
        AddLineTo(prtmetFileContent, "     Enter information for each of the NMEAN plotfiles in 2-line groups.")
        AddLineTo(prtmetFileContent, "     One line identifies the filename (FILEMEAN = outfile), and the")
        AddLineTo(prtmetFileContent, "     other line defines the type of average and the layer.")
        AddLineTo(prtmetFileContent, "     The type (e.g., MIXH =) must be one of the following:")
        AddLineTo(prtmetFileContent, "         VECT = wind field (vector plot)")
        AddLineTo(prtmetFileContent, "         UVEL = u-component of the wind (contour plot)")
        AddLineTo(prtmetFileContent, "         VVEL = v-component of the wind (contour plot)")
        AddLineTo(prtmetFileContent, "         WVEL = w-component of the wind (contour plot)")
        AddLineTo(prtmetFileContent, "         TEMP = temperature (contour plot)")
        AddLineTo(prtmetFileContent, "         WDIR = wind direction (contour plot)")
        AddLineTo(prtmetFileContent, "         WSPE = wind speed (contour plot)")
        AddLineTo(prtmetFileContent, "         IPGT = PG stability class (contour plot)")
        AddLineTo(prtmetFileContent, "         USTA = friction velocity u-star (contour plot)")
        AddLineTo(prtmetFileContent, "         MONL = Monin-Obukhov length (contour plot)")
        AddLineTo(prtmetFileContent, "         WSTA = convective velocity w-star (contour plot)")
        AddLineTo(prtmetFileContent, "         MIXH = mixing height (contour plot)")
        AddLineTo(prtmetFileContent, "         PREC = precipitation rate (contour plot)")
        AddLineTo(prtmetFileContent, "    b")
        AddLineTo(prtmetFileContent, "     Each pair of lines is treated as a separate input subgroup and")
        AddLineTo(prtmetFileContent, "     therefore must end with an input group terminator.")
        AddLineTo(prtmetFileContent, "")

        'Save file to the disk
        '-----------------------------------------------
        Try
            ' The whole text is written at once, replacing any existing file. An exception only
            ' produces a message box, and Save returns normally.
            System.IO.File.WriteAllText(filename, prtmetFileContent)
        Catch ErrMsg
            MsgBox(ErrMsg.Message)
        End Try

        Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    'Function for Checking if a file exists
    '-----------------------------------------------------------
    Public Function IsFileWithRelPathExist(ByVal FileName As String, Optional ByVal WorkDir As String = "") As Boolean

        ' With no WorkDir, the file name is joined to WorkingDirectory with a backslash, since
        ' Initialise strips the trailing one. Example: "C:\runs" and "a.dat" give "C:\runs\a.dat".
        If WorkDir = "" Then
            IsFileWithRelPathExist = System.IO.File.Exists(Me.WorkingDirectory & "\" & FileName)
        Else
            ' A given WorkDir is joined with no separator, so it must already end in one. Example:
            ' "C:\runs\" and "a.dat".
            IsFileWithRelPathExist = System.IO.File.Exists(WorkDir & FileName)
        End If

    End Function

End Class
