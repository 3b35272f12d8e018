' Holds the settings of a geophysical-data control file and turns them into that file's text.
' Initialise must run before Save. It fills defaults, takes paths from the ConfigFileInfo it is
' given, builds the land use tables through InitLUList and tries to load the grid. Read then
' overwrites fields from an existing control file line by line through Utils.ParseInpData and
' AssignVar. Save writes the fields back out as input groups 0 to 4 in a fixed layout.
' UpdateCALPROConfig pushes the working directory, executable path and parameter path back into
' the stored configuration.
Partial Public Class AppParamsInfo

    Public ParamsEdited As Boolean

    Public ControlFile As String
    ''' <summary>
    ''' The directory that relative names are resolved against. GetShortFileName and
    ''' IsFileWithRelPathExist join it to a name with a backslash, which is why Initialise strips a
    ''' trailing backslash from it. UpdateCALPROConfig stores it back as the configuration's
    ''' WorkDir.
    ''' </summary>
    Public WorkingDirectory As String
    ''' <summary>
    ''' Full path of the processor executable, or an empty string when neither the configured path
    ''' nor the copy beside the application exists. UpdateCALPROConfig writes it back under the
    ''' AppName plus _EXE key.
    ''' </summary>
    Public ExecutableFile As String

    ''' <summary>
    ''' Chosen like ExecutableFile: first the AppName plus _PARAM key, then params.geo in the
    ''' application directory. UpdateCALPROConfig writes it back under that key.
    ''' </summary>
    Public ParameterFile As String
    ''' <summary>
    ''' Unlike the input names, the output names DataOutputFile, PlotFile and ListOutputFile are
    ''' written into group 0 exactly as stored, without the GetShortFileName lookup.
    ''' </summary>
    Public DataOutputFile As String
    Public PlotFile As String
    Public ListOutputFile As String
    ''' <summary>
    ''' Starts empty. Save passes it through GetShortFileName for the SNOWDAT entry, so a name that
    ''' cannot be found in the working directory or as given is written as an empty value.
    ''' </summary>
    Public SnowDataFile As String

    Public TextEditor As String

    ''' <summary>
    ''' Written as the LCFILES flag, T or F through ConvBool; Initialise defaults it to True.
    ''' </summary>
    Public ConvertFileNameToLowerCase As Boolean

    ''' <summary>
    ''' GridSettings.Read fills Grid from the file named by the GRID_PATHNAME configuration entry.
    ''' Save takes its projection type, origins, zone, hemisphere, datum, reference point, NX, NY
    ''' and resolution for group 2. IsGridLoaded is set True by Initialise only when that read
    ''' returns True, and by Read when it finishes.
    ''' </summary>
    Public Grid As GridSettings
    Public IsGridLoaded As Boolean
    Public IsPrevDatUsed As Boolean
    ''' <summary>
    ''' Reset to zero at the start of each Read, together with the table counts below.
    ''' </summary>
    Private FileCount As Integer

    Public GridType As Integer 'IGRID

    Public TerrFile As String
    ''' <summary>
    ''' The QA cell indices are kept as strings and copied verbatim into the IXQA and IYQA entries,
    ''' so whatever text is stored here reaches the file unchanged. Initialise sets both to "1".
    ''' </summary>
    Public ICellQA As String
    Public JCellQA As String

    Public TerrFileUsed As Boolean

    Public MarineLandUseType As String

    ''' <summary>
    ''' Drives both the LSNOW flag and the delimiters of subgroups 4c and 4d in Save. True writes
    ''' those rows with ! markers so they are read; False writes them with * markers so they stay
    ''' inactive. This keeps the snow rows consistent with the LSNOW value written in group 1.
    ''' </summary>
    Public SnowGridProcessed As Boolean

    Public Lu2FileUsed As Boolean
    Public LuFile As String
    Public Lu2File As String

    ''' <summary>
    ''' Output land use category IDs as strings. Save writes its length as NOUTCAT and its entries
    ''' ten per OUTCAT line. InitLUList fills 14 entries, one of them the negative "-20".
    ''' </summary>
    Public OutputLUList() As String
    ''' <summary>
    ''' Input land use table with one row per input category. Its eight columns are written by Save
    ''' in the order of the 4b header: category ID, z0, albedo, Bowen ratio, soil heat flux
    ''' parameter, anthropogenic heat flux, leaf area index and output category ID. Its row count is
    ''' written as NINCAT. InitLUList also sizes SplitLUList, SnowCoveredLUList and
    ''' SnowAgeAdjustList from its bounds.
    ''' </summary>
    Public InputLUList(,) As String
    ''' <summary>
    ''' Split table. Column 0 of a row holds the split category ID, and the remaining columns hold
    ''' percentages, so it has one more column than InputLUList has rows. Save scans only row 0 to
    ''' decide NSPLIT, but it writes XSPLIT lines from every row.
    ''' </summary>
    Public SplitLUList(,) As String
    ''' <summary>
    ''' Input category IDs treated as water, written one per IWAT line; its length is written as
    ''' NUMWAT.
    ''' </summary>
    Public WaterLUList() As String
    ''' <summary>
    ''' Snow-covered counterpart of InputLUList with the same row and column layout. Its column 0
    ''' also supplies the category IDs of the snow-age XF lines in Save.
    ''' </summary>
    Public SnowCoveredLUList(,) As String
    ''' <summary>
    ''' Two columns per input category row: the snow time scale in days and the albedo reduction
    ''' factor. The rows line up with SnowCoveredLUList, whose column 0 gives their category ID.
    ''' </summary>
    Public SnowAgeAdjustList(,) As String

    ''' <summary>
    ''' These thresholds and category numbers are stored as text and written verbatim as CFRACT,
    ''' IMISS, FLUMIN, IWAT1 and IWAT2, so Save neither checks nor reformats them.
    ''' </summary>
    Public MinFracOfCell As String
    Public LUDataNotFoundValue As String
    Public MinThreshold As String
    Public MinWaterLU As String
    Public MaxWaterLU As String

    Public OneGeoDatUsed As Boolean
    ''' <summary>
    ''' Written as IDATEBEG and IDATEEND in YYYYMMDD form. Initialise sets both to the current
    ''' moment, so a fresh instance writes the same day for both.
    ''' </summary>
    Public StartDate As Date
    Public EndDate As Date

    ''' <summary>
    ''' Written verbatim as HSCL and SDPMIN, the height scale for the computed roughness method and
    ''' the minimum snow depth.
    ''' </summary>
    Public HeightScale As String
    Public MinSnowDepth As String

    ''' <summary>
    ''' True writes method 1 (computed) for MSRL and False writes method 2 (user table).
    ''' ConputedSurfaceAlbedo maps onto MSAL the same way.
    ''' </summary>
    Public ConputedSurfaceRoughness As Boolean
    Public ConputedSurfaceAlbedo As Boolean

    ''' <summary>
    ''' Row counts reset to zero at the start of Read. Save does not use them and derives its counts
    ''' from the array bounds instead.
    ''' </summary>
    Public OutputLUValCount As Integer
    Public InputLUCount As Integer
    Public SnowCoveredLUCount As Integer
    Public SnowAgeLUCount As Integer
    Public SplitLUCount As Integer
    Public WaterLUCount As Integer

    ''' <summary>
    ''' The ConfigFileInfo passed to Initialise. It is kept for the GRID_PATHNAME lookup and for
    ''' UpdateCALPROConfig, which writes paths back through it and then calls its Update.
    ''' </summary>
    Private ConfigFileCopy As ConfigFileInfo

    ''' <summary>
    ''' Sets up a fresh parameter set and must run before Save, which dereferences Grid and the land
    ''' use arrays created here. Paths come from configFile where it names files that exist,
    ''' otherwise from the application directory. The remaining values are fixed defaults, and most
    ''' of them match the Default column that Save prints. Calling it again resets these fields and
    ''' discards earlier edits.
    ''' </summary>
    Public Sub Initialise(ByVal configFile As ConfigFileInfo)
        Dim Path As String
        Path = My.Application.Info.DirectoryPath

        ParamsEdited = False
        ConfigFileCopy = configFile

        ConvertFileNameToLowerCase = True

        ControlFile = "Untitled"
        ' An empty WorkDir in the configuration falls back to the directory holding the
        ' application.
        If configFile.WorkDir <> "" Then
            WorkingDirectory = configFile.WorkDir
        Else
            WorkingDirectory = Path
        End If

        ' Drops one trailing backslash because GetShortFileName and IsFileWithRelPathExist add
        ' their own. Without this, a configured directory ending in \ would produce a doubled
        ' separator in every joined path.
        If Right(Trim(WorkingDirectory), 1) = "\" Then
            WorkingDirectory = Left(Trim(WorkingDirectory), Len(WorkingDirectory) - 1)
        End If

        ' The configured executable is used only if that file exists. Otherwise the executable
        ' named after Utils.AppName beside the application is tried. An empty string records that
        ' neither was found.
        If System.IO.File.Exists(configFile.Find(Utils.AppName + "_EXE")) Then
            ExecutableFile = configFile.Find(Utils.AppName + "_EXE")
        ElseIf System.IO.File.Exists(Path + "\" + Utils.AppName + ".exe") Then
            ExecutableFile = Path + "\" + Utils.AppName + ".exe"
        Else
            ExecutableFile = ""
        End If

        ' Same order of preference as the executable: the configured path if that file exists,
        ' then params.geo in the application directory, otherwise empty.
        If System.IO.File.Exists(configFile.Find(Utils.AppName + "_PARAM")) Then
            ParameterFile = configFile.Find(Utils.AppName + "_PARAM")
        ElseIf System.IO.File.Exists(Path + "\params.geo") Then
            ParameterFile = Path + "\params.geo"
        Else
            ParameterFile = ""
        End If

        ' Output names are bare file names without a directory, and Save writes them into group 0
        ' as they are.
        ListOutputFile = Utils.AppName + ".lst"
        DataOutputFile = "geo.dat"

        ' Default run switches: the terrain file is read (LTERR = T) and no second land use file
        ' is used (LLU2 = F).
        TerrFileUsed = True
        Lu2FileUsed = False

        TerrFile = "terrel.dat"
        LuFile = "lu.dat"

        PlotFile = "qaluse.grd"
        DataOutputFile = "geo.dat"

        SnowDataFile = ""

        OneGeoDatUsed = True
        TextEditor = configFile.TxtEditor
        SnowGridProcessed = False

        ' InitLUList must run here because Save takes NINCAT, NUMWAT and NOUTCAT from these arrays
        ' and sizes its split, snow and snow-age loops by them. Without this call the arrays stay
        ' Nothing and Save fails at the first GetUpperBound.
        InitLUList()

        ICellQA = "1"
        JCellQA = "1"
        MinWaterLU = "50"
        MaxWaterLU = "55"
        MinFracOfCell = "0.5"
        MinThreshold = "0.96"
        LUDataNotFoundValue = "55"

        HeightScale = "10.0"
        MinSnowDepth = "0.01"

        ConputedSurfaceRoughness = True
        ConputedSurfaceAlbedo = True

        StartDate = Now
        EndDate = Now

        IsGridLoaded = False
        GridType = 1

        Dim gridFileName As String
        ' The grid comes from a separate file named in the configuration. Grid is created even
        ' without that entry, so Save can read its properties. IsGridLoaded stays False when the
        ' entry is empty or GridSettings.Read does not return True.
        gridFileName = ConfigFileCopy.Find("GRID_PATHNAME")
        Grid = New GridSettings()
        If gridFileName <> "" Then
            If Grid.Read(gridFileName) = True Then
                IsGridLoaded = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds the default land use tables. Input categories come in blocks whose IDs are computed
    ''' by adding a block offset to the row index, so each block numbers upward from x1; for
    ''' example, rows 7 to 10 use 14 + i and give 21 to 24. Column 5, the anthropogenic heat flux,
    ''' is pre-filled with "0.0" for every row because no block writes it. The snow-covered table
    ''' reuses the same IDs with snow values, and single-cell assignments after some loops override
    ''' the block values for particular rows.
    ''' </summary>
    Private Sub InitLUList()
        Dim i, j As Integer

        ' Upper bounds 37 and 7 give 38 rows by 8 columns, which is the NINCAT of 38 that Save
        ' prints with the defaults.
        ReDim InputLUList(37, 7)
        For i = 0 To InputLUList.GetUpperBound(0)
            InputLUList(i, 5) = "0.0"
        Next

        InputLUList(0, 0) = "11"
        InputLUList(0, 1) = "0.5"
        InputLUList(0, 2) = "0.18"
        InputLUList(0, 3) = "1.0"
        InputLUList(0, 4) = "1.0"
        InputLUList(0, 6) = "1.0"
        InputLUList(0, 7) = "10"

        ' Rows 1 to 6 take IDs 11 + i, that is 12 to 17, and share output category 10 with row 0.
        For i = 1 To 6
            InputLUList(i, 0) = CType((11 + i), String)
            InputLUList(i, 1) = "1.0"
            InputLUList(i, 2) = "0.18"
            InputLUList(i, 3) = "1.5"
            InputLUList(i, 4) = "0.25"
            InputLUList(i, 6) = "0.2"
            InputLUList(i, 7) = "10"
        Next

        For i = 7 To 10
            InputLUList(i, 0) = CType((14 + i), String)
            InputLUList(i, 1) = "0.25"
            InputLUList(i, 2) = "0.15"
            InputLUList(i, 3) = "1.0"
            InputLUList(i, 4) = "0.15"
            InputLUList(i, 6) = "3.0"
            InputLUList(i, 7) = "20"
        Next

        For i = 11 To 13
            InputLUList(i, 0) = CType((20 + i), String)
            InputLUList(i, 1) = "0.05"
            InputLUList(i, 2) = "0.25"
            InputLUList(i, 3) = "1.0"
            InputLUList(i, 4) = "0.15"
            InputLUList(i, 6) = "0.5"
            InputLUList(i, 7) = "30"
        Next

        For i = 14 To 16
            InputLUList(i, 0) = CType((27 + i), String)
            InputLUList(i, 1) = "1.0"
            InputLUList(i, 2) = "0.1"
            InputLUList(i, 3) = "1.0"
            InputLUList(i, 4) = "0.15"
            InputLUList(i, 6) = "7.0"
            InputLUList(i, 7) = "40"
        Next

        ' Rows 17 to 21 are the water categories 51 to 55 (34 + i). All of them start with output
        ' category 51. The two assignments after the loop move IDs 54 and 55 to output categories
        ' 54 and 55, matching the separate 54 and 55 entries in OutputLUList.
        For i = 17 To 21
            InputLUList(i, 0) = CType((34 + i), String)
            InputLUList(i, 1) = "0.001"
            InputLUList(i, 2) = "0.1"
            InputLUList(i, 3) = "0.0"
            InputLUList(i, 4) = "1.0"
            InputLUList(i, 6) = "0.0"
            InputLUList(i, 7) = "51"
        Next

        InputLUList(20, 7) = "54"
        InputLUList(21, 7) = "55"

        For i = 22 To 23
            InputLUList(i, 0) = CType((39 + i), String)
            InputLUList(i, 1) = "1.0"
            InputLUList(i, 2) = "0.1"
            InputLUList(i, 3) = "0.5"
            InputLUList(i, 4) = "0.25"
            InputLUList(i, 6) = "2.0"
            InputLUList(i, 7) = "61"
        Next

        ' Row 23 (ID 62) gets its own z0, Bowen ratio, leaf area index and output category 62
        ' after the shared loop, so it differs from row 22 (ID 61, output 61).
        InputLUList(23, 1) = "0.2"
        InputLUList(23, 3) = "0.1"
        InputLUList(23, 6) = "1.0"
        InputLUList(23, 7) = "62"

        For i = 24 To 30
            InputLUList(i, 0) = CType((47 + i), String)
            InputLUList(i, 1) = "0.05"
            InputLUList(i, 2) = "0.3"
            InputLUList(i, 3) = "1.0"
            InputLUList(i, 4) = "0.15"
            InputLUList(i, 6) = "0.05"
            InputLUList(i, 7) = "70"
        Next

        For i = 31 To 35
            InputLUList(i, 0) = CType((50 + i), String)
            InputLUList(i, 1) = "0.2"
            InputLUList(i, 2) = "0.3"
            InputLUList(i, 3) = "0.5"
            InputLUList(i, 4) = "0.15"
            InputLUList(i, 6) = "0.0"
            InputLUList(i, 7) = "80"
        Next

        ' Rows 36 and 37 use 55 + i, giving IDs 91 and 92, the last input categories; both map to
        ' output 90.
        For i = 36 To 37
            InputLUList(i, 0) = CType((55 + i), String)
            InputLUList(i, 1) = "0.05"
            InputLUList(i, 2) = "0.7"
            InputLUList(i, 3) = "0.5"
            InputLUList(i, 4) = "0.15"
            InputLUList(i, 6) = "0.0"
            InputLUList(i, 7) = "90"
        Next

        ' Fourteen output categories, so NOUTCAT is written as 14. Save writes them in this order,
        ' ten per OUTCAT line.
        ReDim OutputLUList(13)
        OutputLUList(0) = "10"
        OutputLUList(1) = "20"
        OutputLUList(2) = "-20"
        OutputLUList(3) = "30"
        OutputLUList(4) = "40"
        OutputLUList(5) = "51"
        OutputLUList(6) = "54"
        OutputLUList(7) = "55"
        OutputLUList(8) = "60"
        OutputLUList(9) = "61"
        OutputLUList(10) = "62"
        OutputLUList(11) = "70"
        OutputLUList(12) = "80"
        OutputLUList(13) = "90"

        ' Water IDs 51 to 55, the same IDs as rows 17 to 21 of InputLUList.
        ReDim WaterLUList(4)
        For i = 0 To 4
            WaterLUList(i) = CStr(51 + i)
        Next

        ' One row, with column 0 for the split category ID plus one column per input category: 38
        ' + 1 = 39 columns. The cells are not assigned here, so the split table starts with no
        ' category and no percentages.
        ReDim SplitLUList(0, InputLUList.GetUpperBound(0) + 1)

        ' Same bounds as InputLUList, so Save can write one snow-covered row per input category
        ' and pair it with the snow-age row of the same index.
        ReDim SnowCoveredLUList(InputLUList.GetUpperBound(0), InputLUList.GetUpperBound(1))
        For i = 0 To InputLUList.GetUpperBound(0)
            SnowCoveredLUList(i, 5) = "0.0"
        Next

        SnowCoveredLUList(0, 0) = "11"
        SnowCoveredLUList(0, 1) = "0.5"
        SnowCoveredLUList(0, 2) = "0.45"
        SnowCoveredLUList(0, 3) = "0.5"
        SnowCoveredLUList(0, 4) = "0.15"
        SnowCoveredLUList(0, 6) = "1.0"
        SnowCoveredLUList(0, 7) = "10"

        For i = 1 To 6
            SnowCoveredLUList(i, 0) = CType((11 + i), String)
            SnowCoveredLUList(i, 1) = "1.0"
            SnowCoveredLUList(i, 2) = "0.35"
            SnowCoveredLUList(i, 3) = "0.5"
            SnowCoveredLUList(i, 4) = "0.15"
            SnowCoveredLUList(i, 6) = "0.2"
            SnowCoveredLUList(i, 7) = "10"
        Next

        For i = 7 To 10
            SnowCoveredLUList(i, 0) = CType((14 + i), String)
            SnowCoveredLUList(i, 1) = "0.01"
            SnowCoveredLUList(i, 2) = "0.7"
            SnowCoveredLUList(i, 3) = "0.5"
            SnowCoveredLUList(i, 4) = "0.15"
            SnowCoveredLUList(i, 6) = "0.0"
            SnowCoveredLUList(i, 7) = "20"
        Next

        For i = 11 To 13
            SnowCoveredLUList(i, 0) = CType((20 + i), String)
            SnowCoveredLUList(i, 1) = "0.005"
            SnowCoveredLUList(i, 2) = "0.7"
            SnowCoveredLUList(i, 3) = "0.5"
            SnowCoveredLUList(i, 4) = "0.15"
            SnowCoveredLUList(i, 6) = "0.5"
            SnowCoveredLUList(i, 7) = "30"
        Next

        For i = 14 To 16
            SnowCoveredLUList(i, 0) = CType((27 + i), String)
            SnowCoveredLUList(i, 1) = "0.5"
            SnowCoveredLUList(i, 2) = "0.5"
            SnowCoveredLUList(i, 3) = "0.5"
            SnowCoveredLUList(i, 4) = "0.15"
            SnowCoveredLUList(i, 6) = "0.0"
            SnowCoveredLUList(i, 7) = "40"
        Next

        ' Rows 15 and 16 (IDs 42 and 43) get their own snow z0, albedo and leaf area index after
        ' the shared 41 to 43 loop.
        SnowCoveredLUList(15, 1) = "1.3"
        SnowCoveredLUList(15, 2) = "0.35"
        SnowCoveredLUList(15, 6) = "7.0"

        SnowCoveredLUList(16, 1) = "0.9"
        SnowCoveredLUList(16, 2) = "0.42"
        SnowCoveredLUList(16, 6) = "3.5"

        For i = 17 To 21
            SnowCoveredLUList(i, 0) = CType((34 + i), String)
            SnowCoveredLUList(i, 1) = "0.001"
            SnowCoveredLUList(i, 2) = "0.7"
            SnowCoveredLUList(i, 3) = "0.5"
            SnowCoveredLUList(i, 4) = "0.15"
            SnowCoveredLUList(i, 6) = "0.0"
            SnowCoveredLUList(i, 7) = "51"
        Next

        SnowCoveredLUList(20, 7) = "54"
        SnowCoveredLUList(21, 7) = "55"

        For i = 22 To 23
            SnowCoveredLUList(i, 0) = CType((39 + i), String)
            SnowCoveredLUList(i, 1) = "0.5"
            SnowCoveredLUList(i, 2) = "0.3"
            SnowCoveredLUList(i, 3) = "0.5"
            SnowCoveredLUList(i, 4) = "0.15"
            SnowCoveredLUList(i, 6) = "0.0"
            SnowCoveredLUList(i, 7) = "61"
        Next

        ' ID 62 overrides z0, albedo and output category; its leaf area index stays at the 0.0 set
        ' by the loop.
        SnowCoveredLUList(23, 1) = "0.2"
        SnowCoveredLUList(23, 2) = "0.6"
        SnowCoveredLUList(23, 7) = "62"

        For i = 24 To 30
            SnowCoveredLUList(i, 0) = CType((47 + i), String)
            SnowCoveredLUList(i, 1) = "0.002"
            SnowCoveredLUList(i, 2) = "0.7"
            SnowCoveredLUList(i, 3) = "0.5"
            SnowCoveredLUList(i, 4) = "0.15"
            SnowCoveredLUList(i, 6) = "0.0"
            SnowCoveredLUList(i, 7) = "70"
        Next

        For i = 31 To 35
            SnowCoveredLUList(i, 0) = CType((50 + i), String)
            SnowCoveredLUList(i, 1) = "0.005"
            SnowCoveredLUList(i, 2) = "0.7"
            SnowCoveredLUList(i, 3) = "0.5"
            SnowCoveredLUList(i, 4) = "0.15"
            SnowCoveredLUList(i, 6) = "0.0"
            SnowCoveredLUList(i, 7) = "80"
        Next

        For i = 36 To 37
            SnowCoveredLUList(i, 0) = CType((55 + i), String)
            SnowCoveredLUList(i, 1) = "0.05"
            SnowCoveredLUList(i, 2) = "0.7"
            SnowCoveredLUList(i, 3) = "0.5"
            SnowCoveredLUList(i, 4) = "0.15"
            SnowCoveredLUList(i, 6) = "0.0"
            SnowCoveredLUList(i, 7) = "90"
        Next

        ' The snow-age table has one row per input category and two columns. Rows 0 to 6 (IDs 11
        ' to 17) get a 7-day time scale with factor 0.5. Rows 7 to 37 get 14 days with factor 0.2.
        ReDim SnowAgeAdjustList(InputLUList.GetUpperBound(0), 1)
        For i = 0 To 6
            SnowAgeAdjustList(i, 0) = "7"
            SnowAgeAdjustList(i, 1) = "0.5"
        Next

        For i = 7 To 37
            SnowAgeAdjustList(i, 0) = "14"
            SnowAgeAdjustList(i, 1) = "0.2"
        Next

    End Sub

    ''' <summary>
    ''' Loads an existing control file over the current values. The text is split into lines, and
    ''' each line is handed with its index to Utils.ParseInpData; every non-blank value it extracts
    ''' goes to AssignVar. A False from AssignVar stops reading at once and returns False, and
    ''' fields already assigned keep their new values. Lines that fail to parse are counted, and
    ''' after more than three the user decides whether to go on. Every other ending, including the
    ''' user declining, returns True.
    ''' </summary>
    Public Function Read(ByVal InputFileName As String) As Boolean
        Dim ErrorCount As Integer = 0

        Dim i, JustComment As Integer
        Dim NumCol As String
        Dim InputLine As String
        Dim ErrorMsg As String
        Dim CauseEnd As Boolean
        Dim IsSuccess As Boolean
        Dim Result As MsgBoxResult

        Dim SplitLine() As String
        Dim VarName As String
        Dim VarVal As String

        VarVal = ""
        VarName = ""
        NumCol = ","

        ' The whole file is read at once. A missing or unreadable file raises an exception from
        ' File.ReadAllText that this method does not catch.
        InputLine = System.IO.File.ReadAllText(InputFileName)

        ' Counters restart from zero on every Read, so values from an earlier file do not
        ' accumulate.
        FileCount = 0
        OutputLUValCount = 0
        InputLUCount = 0
        SnowCoveredLUCount = 0
        SnowAgeLUCount = 0
        SplitLUCount = 0
        WaterLUCount = 0
        ' Removing every line feed and then splitting on carriage return handles CR LF endings.
        ' For example, "A\r\nB\r\n" becomes "A\rB\r" and splits into "A", "B" and a trailing empty
        ' string. A file that uses line feeds alone has no carriage returns left and arrives as a
        ' single element.
        InputLine = InputLine.Replace(vbLf, "")
        SplitLine = InputLine.Split(CChar(vbCr))
        i = 0

        Do While i < SplitLine.Length

            ' ParseInpData receives the whole line array, the index and "," as NumCol, and fills
            ' VarName and VarVal. A parse that yields a blank value counts as success but assigns
            ' nothing, so that field keeps its earlier value.
            If Utils.ParseInpData(SplitLine, i, VarName, VarVal, NumCol) Then
                If Len(Trim(VarVal)) <> 0 Then
                    If AssignVar(VarName, VarVal) = False Then
                        Return False
                    End If
                End If
            Else
                ErrorCount = ErrorCount + 1
            End If
            i = i + 1

            ' The prompt appears on the fourth failed line, since the test is more than three. Yes
            ' resets the counter, so the next prompt comes after four more failures. No leaves the
            ' loop, but the method still reports success below.
            If ErrorCount > 3 Then 'Do we need to make sure they're calmet controlfile? Umm... yes and no 
                ErrorMsg = "There have been more than 3 errors in the Input File " & InputFileName &
                    ".  Input file may not be a CALMET control file.  Do wish to continue reading the file?"
                Result = MsgBox(ErrorMsg, MsgBoxStyle.YesNo, Utils.AppName)
                If Result = MsgBoxResult.Yes Then
                    ErrorCount = 0
                    CauseEnd = True
                Else
                    CauseEnd = False
                    Exit Do
                End If
            End If
        Loop

        ' Reached whether the loop ran to the end or the user stopped it. Both cases mark the grid
        ' as loaded and return True.
        IsGridLoaded = True
        Return (True)

    End Function

    ''' <summary>
    ''' Builds a Date from separate parts. The Date constructor throws ArgumentOutOfRangeException
    ''' for a month outside 1 to 12 or a day not in that month, for example month 2 with day 30.
    ''' </summary>
    Private Function ConvYearMonthDayIntoDate(ByVal Year As Integer, ByVal Month As Integer, ByVal Day As Integer) As Date
        Dim dt As New Date(Year, Month, Day)
        Return dt
    End Function

    ''' <summary>
    ''' Writes WorkingDirectory, ExecutableFile and ParameterFile into the stored configuration,
    ''' under WorkDir and under the AppName plus _EXE and _PARAM keys, then asks it to save itself.
    ''' Success is judged by IsWriteOk after Update, not by an exception. On failure the user sees
    ''' the configuration's own ErrorMessage, or a general message when that is empty, before False
    ''' is returned.
    ''' </summary>
    Public Function UpdateCALPROConfig() As Boolean
        'Update the rest of the CALPRO config
        ConfigFileCopy.WorkDir = WorkingDirectory
        ConfigFileCopy.Replace(Utils.AppName + "_EXE", ExecutableFile)
        ConfigFileCopy.Replace(Utils.AppName + "_PARAM", ParameterFile)

        ConfigFileCopy.Update()
        If ConfigFileCopy.IsWriteOk = False Then
            If ConfigFileCopy.ErrorMessage <> "" Then
                MsgBox(ConfigFileCopy.ErrorMessage, MsgBoxStyle.Exclamation)
            Else
                MsgBox("Problem while writting the CALPRO config file", MsgBoxStyle.Exclamation)
            End If
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Linear search of column 0 of InputLUList for an ID, returning the first matching row; with
    ''' the default table, 21 returns 7. CInt converts each stored ID, so a non-numeric cell raises
    ''' an exception. When no row matches, the loop ends without a Return and the function yields
    ''' Integer's default of 0, which is also the result for a match in row 0.
    ''' </summary>
    Private Function GetInputLUIndex(LUVal As Integer) As Integer
        Dim i As Integer

        For i = 0 To InputLUList.GetUpperBound(0)
            If LUVal = CInt(InputLUList(i, 0)) Then
                Return i
            End If
        Next
    End Function

    ''' <summary>
    ''' Produces the T and F form that the control file uses for logical entries such as LCFILES,
    ''' LTERR, LLU2 and LSNOW.
    ''' </summary>
    Private Function ConvBool(b As Boolean) As String
        If (b) Then
            Return "T"
        Else
            Return "F"
        End If
    End Function

    ''' <summary>
    ''' Maps True to the text "1" and False to "0".
    ''' </summary>
    Private Function ConvBoolToIntValue(b As Boolean) As String
        If (b) Then
            Return (1).ToString
        Else
            Return (0).ToString
        End If
    End Function

    ''' <summary>
    ''' Rebuilds the whole control file as one string and writes it in a single call. The layout is
    ''' fixed: explanatory text around entries of the form ! NAME = value !, with !END! terminators,
    ''' and values taken from the fields, Grid and the land use arrays. Lines written with * in
    ''' place of ! are inactive; this is how the example winter table and, when LSNOW = F, the snow
    ''' subgroups are kept out of a run. Write errors appear in a message box and are not rethrown,
    ''' so callers cannot tell from this Sub whether it worked.
    ''' </summary>
    Public Sub Save(ByVal filename As String)
        Dim TextForFile, VarVal As String
        Dim FEast As Double = 0
        Dim FNorth As Double = 0
        Dim i, j As Integer
        Dim MidLine As Integer
        Dim Result As Boolean
        Dim FirstLine = True
        TextForFile = ""
        ' The wait cursor set here is reset only at the very end. An exception while building the
        ' text, for example from CDbl on a non-numeric split cell, leaves the method before that
        ' reset.
        Cursor.Current = Cursors.WaitCursor

        '******************* Start of Input group 0 **********
        Utils.AddLineTo(TextForFile, "MAKEGEO.INP     2.0             Snow Processing")
        Utils.AddLineTo(TextForFile, "GEO.DAT file ")
        Utils.AddLineTo(TextForFile, "--------------------- Run title (1 line) --------------------------------------")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, "                 MAKEGEO PROCESSOR CONTROL FILE")
        Utils.AddLineTo(TextForFile, "                 ------------------------------")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, "  MAKEGEO creates the geophysical data file (GEO.DAT) for CALMET.  Using")
        Utils.AddLineTo(TextForFile, "  the fractional land use data from CTGPROC (LU.DAT), it calculates the")
        Utils.AddLineTo(TextForFile, "  dominant land use for each cell and computes weighted surface parameters.")
        Utils.AddLineTo(TextForFile, "  It may also remap land use categories if desired.  Terrain data can")
        Utils.AddLineTo(TextForFile, "  be obtained from TERREL, or provided in a file of similar format")
        Utils.AddLineTo(TextForFile, "  (TERR.DAT).")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, "-------------------------------------------------------------------------------")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, "INPUT GROUP: 0 -- Input and Output Files")
        Utils.AddLineTo(TextForFile, "--------------")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, "     Default Name  Type          File Name")
        Utils.AddLineTo(TextForFile, "     ------------  ----          ---------")
        ' Input file names go through GetShortFileName, which returns the short path of the file
        ' found in WorkingDirectory or as given, or an empty string. An input that cannot be found
        ' is therefore written as an empty value rather than its stored name.
        Utils.AddLineTo(TextForFile, "     LU.DAT        input    ! LUDAT   = " & GetShortFileName(LuFile) & "    !")
        Utils.AddLineTo(TextForFile, "     LU2.DAT       input    ! LU2DAT  = " & GetShortFileName(Lu2File) & "    !")
        Utils.AddLineTo(TextForFile, "     TERR.DAT      input    ! TERRDAT = " & GetShortFileName(TerrFile) & "    !")
        Utils.AddLineTo(TextForFile, "     SNOW.DAT      input    ! SNOWDAT = " & GetShortFileName(SnowDataFile) & "    !")
        Utils.AddLineTo(TextForFile, " ")
        ' Output names skip that lookup and are written as stored, so they need not exist yet. The
        ' terrain QA grid name qaterr.grd is fixed text with no field behind it.
        Utils.AddLineTo(TextForFile, "     GEO.DAT       output   ! GEODAT  = " & DataOutputFile & "  !")
        Utils.AddLineTo(TextForFile, "     MAKEGEO.LST   output   ! RUNLST  = " & ListOutputFile & "  !")
        Utils.AddLineTo(TextForFile, "     QALUSE.GRD    output   ! LUGRD   = " & PlotFile & "  !")
        Utils.AddLineTo(TextForFile, "     QATERR.GRD    output   ! TEGRD   = qaterr.grd  !")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, "     All file names will be converted to lower case if LCFILES = T")
        Utils.AddLineTo(TextForFile, "     Otherwise, if LCFILES = F, file names will be converted to UPPER CASE")
        Utils.AddLineTo(TextForFile, "     (LCFILES)                  Default: T      ! LCFILES = " & ConvBool(ConvertFileNameToLowerCase) & " !")
        Utils.AddLineTo(TextForFile, "        T = lower case")
        Utils.AddLineTo(TextForFile, "        F = UPPER CASE")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, "     NOTE: file/path names can be up to 70 characters in length")
        Utils.AddLineTo(TextForFile, "                PREV.DAT is used only if LPREV=T (Input Group 1)")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, "  !END!")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, "--------------------------------------------------------------------------------")
        Utils.AddLineTo(TextForFile, " ")
        '******************* End of Input group 0 ************

        '******************* Start of Input group 1 **********
        Utils.AddLineTo(TextForFile, "INPUT GROUP: 1 -- Run control parameters")
        Utils.AddLineTo(TextForFile, "--------------")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, "   Terrain Processing Control")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, "     Read in a gridded terrain file?")
        Utils.AddLineTo(TextForFile, "     (LTERR)                    Default: T      ! LTERR = " & ConvBool(TerrFileUsed) & " !")
        Utils.AddLineTo(TextForFile, "        T = terrain elevations in GEO.DAT read from TERR.DAT")
        Utils.AddLineTo(TextForFile, "        F = terrain elevations in GEO.DAT are zero")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, "   Land Use Processing Control")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, "   A second file of fractional land use (LU2.DAT) may be provided for")
        Utils.AddLineTo(TextForFile, "   use when a cell in the primary land use file (LU.DAT) has no indicated")
        Utils.AddLineTo(TextForFile, "   land use.  This option allows a lower resolution dataset to supplement")
        Utils.AddLineTo(TextForFile, "   a higher resolution dataset where the higher resolution data are")
        Utils.AddLineTo(TextForFile, "   unavailable.")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, "     Read in a second fractional land use file?")
        Utils.AddLineTo(TextForFile, "     (LLU2)                     Default: F      ! LLU2 = " & ConvBool(Lu2FileUsed) & " !")
        Utils.AddLineTo(TextForFile, "        T = supplemental fractional land use read from LU2.DAT")
        Utils.AddLineTo(TextForFile, "        F = no supplemental fractional land use data are available")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, "   Daily Snow Data Processing Control")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, "   US daily SNODAS gridded snow data can be used to modify the surface")
        Utils.AddLineTo(TextForFile, "   landuse properties in the modeling grid to create one or more GEO.DAT")
        Utils.AddLineTo(TextForFile, "   files that can be used in individual CALMET runs during the winter.")
        Utils.AddLineTo(TextForFile, " ")

        Utils.AddLineTo(TextForFile, "     Process snow data?")
        Utils.AddLineTo(TextForFile, "     (LSNOW)                    Default: F      ! LSNOW = " & ConvBool(SnowGridProcessed) & "  !")
        Utils.AddLineTo(TextForFile, "       T = Process SNODAS snow data")
        Utils.AddLineTo(TextForFile, "       F = Do not process SNODAS snow data")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, "     Format for Time-Varying GEO.DAT output")
        Utils.AddLineTo(TextForFile, "     (Used only if LSNOW = T)")
        ' OneGeoDatUsed picks the IFMTGEO value: True gives 1, one output file per day, and False
        ' gives 2.
        If OneGeoDatUsed Then
            Utils.AddLineTo(TextForFile, "     (IFMTGEO)                  Default: 1      ! IFMTGEO = 1 !")
        Else
            Utils.AddLineTo(TextForFile, "     (IFMTGEO)                  Default: 1      ! IFMTGEO = 2 !")
        End If
        Utils.AddLineTo(TextForFile, "       1 = One GEO.DAT file for each day. In this format the")
        Utils.AddLineTo(TextForFile, "           date stamp will be added to the GEO.DAT file name ")
        Utils.AddLineTo(TextForFile, "           listed in Group 0.  For example, if the name chosen")
        Utils.AddLineTo(TextForFile, "           for the output file is geo1km.dat, the name of the")
        Utils.AddLineTo(TextForFile, "           daily file for January 10, 2008 would be")
        Utils.AddLineTo(TextForFile, "           geo1km_20080110.dat")
        Utils.AddLineTo(TextForFile, "       2 = One time-varying GEO.DAT file for all days in")
        Utils.AddLineTo(TextForFile, "           compressed format.")
        Utils.AddLineTo(TextForFile, "           (Not Available at this time)")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, "     Beginning and Ending dates (YYYYMMDD) for daily GEO.DAT")
        Utils.AddLineTo(TextForFile, "     (Used only if LSNOW = T)")
        ' Each date is written as its year followed by the month and day passed through
        ' Utils.TwoDigitString, giving the YYYYMMDD form the label asks for. Only the date parts
        ' are used, so the time of day from Initialise's Now does not reach the file.
        Utils.AddLineTo(TextForFile, "     (IDATEBEG)                 No Default      ! IDATEBEG = " &
            StartDate.Year & Utils.TwoDigitString(StartDate.Month) & Utils.TwoDigitString(StartDate.Day) & " !")
        Utils.AddLineTo(TextForFile, "     (IDATEBEG)                 No Default      ! IDATEEND = " &
            EndDate.Year & Utils.TwoDigitString(EndDate.Month) & Utils.TwoDigitString(EndDate.Day) & " !")
        Utils.AddLineTo(TextForFile, "  ")

        Utils.AddLineTo(TextForFile, "  ")
        Utils.AddLineTo(TextForFile, "     QA information for 1 cell in the grid can be written to the list")
        Utils.AddLineTo(TextForFile, "     file.  Identify the cell by its grid location (IX,IY).")
        Utils.AddLineTo(TextForFile, "     No QA output is generated if either index is outside your grid.  For")
        Utils.AddLineTo(TextForFile, "     example, using 0 for either turns the QA output off.")
        Utils.AddLineTo(TextForFile, "  ")
        Utils.AddLineTo(TextForFile, "       Location of grid cell for QA output")
        Utils.AddLineTo(TextForFile, "       (IXQA)                     Default: 0      ! IXQA = " & ICellQA & " !")
        Utils.AddLineTo(TextForFile, "       (IYQA)                     Default: 0      ! IYQA = " & JCellQA & " !")
        Utils.AddLineTo(TextForFile, "  ")
        Utils.AddLineTo(TextForFile, "!END!")
        Utils.AddLineTo(TextForFile, "  ")
        Utils.AddLineTo(TextForFile, "--------------------------------------------------------------------------------")
        Utils.AddLineTo(TextForFile, "  ")
        '******************* End of Input group 1 ************

        '******************* Start of Input group 2 **********
        Utils.AddLineTo(TextForFile, "INPUT GROUP: 2 -- Map Projection and Grid Information for Output")
        Utils.AddLineTo(TextForFile, "--------------")
        Utils.AddLineTo(TextForFile, "  ")
        Utils.AddLineTo(TextForFile, "     Projection")
        Utils.AddLineTo(TextForFile, "     ----------")
        Utils.AddLineTo(TextForFile, "     ")
        Utils.AddLineTo(TextForFile, "     Map projection for all X,Y (km)")
        Utils.AddLineTo(TextForFile, "     (PMAP)                     Default: UTM    ! PMAP = " & Grid.ProjectionType &
            "  !")

        Utils.AddLineTo(TextForFile, "     ")
        Utils.AddLineTo(TextForFile, "         UTM :  Universal Transverse Mercator")
        Utils.AddLineTo(TextForFile, "         TTM :  Tangential Transverse Mercator")
        Utils.AddLineTo(TextForFile, "         LCC :  Lambert Conformal Conic")
        Utils.AddLineTo(TextForFile, "         PS:     Polar(Stereographic)")
        Utils.AddLineTo(TextForFile, "         EM:     Equatorial(Mercator)")
        Utils.AddLineTo(TextForFile, "         LAZA:  Lambert Azimuthal Equal Area")
        Utils.AddLineTo(TextForFile, "         ")

        Utils.AddLineTo(TextForFile, "         False Easting and Northing (km) at the projection origin")
        Utils.AddLineTo(TextForFile, "         (Used only if PMAP= TTM, LCC, or LAZA)")

        ' FEast and FNorth start at zero, and only TTM, LCC and LAZA replace them here, so UTM, PS
        ' and EM write FEAST and FNORTH as 0. The two variables are reused by the next two Select
        ' blocks, which makes the order of these blocks matter.
        Select Case Grid.ProjectionType
            Case "TTM"
                FEast = Grid.TTMFEast
                FNorth = Grid.TTMFNorth
            Case "LCC"
                FEast = Grid.LCCFEast
                FNorth = Grid.LCCFNorth
            Case "LAZA"
                FEast = Grid.LAZAFEast
                FNorth = Grid.LAZAFNorth
        End Select
        Utils.AddLineTo(TextForFile, "         (FEAST)                    Default=0.0     ! FEAST  = " & FEast & " !")
        Utils.AddLineTo(TextForFile, "         (FNORTH)                   Default=0.0     ! FNORTH = " & FNorth & " !")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, "         UTM zone (1 to 60)")
        Utils.AddLineTo(TextForFile, "                 (Used only if PMAP=UTM)")
        Utils.AddLineTo(TextForFile, "             (IUTMZN)                   No Default      ! IUTMZN = " &
            Grid.UTMZone & " !")

        Utils.AddLineTo(TextForFile, "  ")
        Utils.AddLineTo(TextForFile, "         Hemisphere for UTM projection?")
        Utils.AddLineTo(TextForFile, "         (Used only if PMAP=UTM)")
        Utils.AddLineTo(TextForFile, "         (UTMHEM)                   Default: N      ! UTMHEM = " & Grid.Hemisphere & " !")
        Utils.AddLineTo(TextForFile, "             N   :  Northern hemisphere projection")
        Utils.AddLineTo(TextForFile, "             S   :  Southern hemisphere projection")
        Utils.AddLineTo(TextForFile, "         ")

        Utils.AddLineTo(TextForFile, "         Latitude and Longitude (decimal degrees) of projection origin")
        Utils.AddLineTo(TextForFile, "         (Used only if PMAP= TTM, LCC, PS, EM, or LAZA)")

        ' The same two variables now carry the origin latitude (FEast) and longitude (FNorth),
        ' formatted through ConvLatDblToString and ConvLonDblToString. For UTM no case matches, so
        ' the zeros from the block above are written.
        Select Case Grid.ProjectionType
            Case "TTM"
                FEast = Grid.TTMRLat0
                FNorth = Grid.TTMRLon0
            Case "LCC"
                FEast = Grid.LCCRLat0
                FNorth = Grid.LCCRLon0
            Case "PS"
                FEast = Grid.PSRlat0
                FNorth = Grid.PSRLon0
            Case "EM"
                FEast = Grid.EMRLat0
                FNorth = Grid.EMRLon0
            Case "LAZA"
                FEast = Grid.LAZARLat0
                FNorth = Grid.LAZARLon0
        End Select
        Utils.AddLineTo(TextForFile, "         (RLAT0)                    No Default      ! RLAT0 = " &
            Utils.ConvLatDblToString(FEast) & " !")
        Utils.AddLineTo(TextForFile, "         (RLON0)                    No Default      ! RLON0 = " &
            Utils.ConvLonDblToString(FNorth) & "  !")
        Utils.AddLineTo(TextForFile, "         ")
        Utils.AddLineTo(TextForFile, "         TTM :  RLON0 identifies central (true N/S) meridian of projection")
        Utils.AddLineTo(TextForFile, "         RLAT0 selected for convenience")
        Utils.AddLineTo(TextForFile, "         LCC :  RLON0 identifies central (true N/S) meridian of projection")
        Utils.AddLineTo(TextForFile, "         RLAT0 selected for convenience")
        Utils.AddLineTo(TextForFile, "         PS  :  RLON0 identifies central (grid N/S) meridian of projection")
        Utils.AddLineTo(TextForFile, "         RLAT0 selected for convenience")
        Utils.AddLineTo(TextForFile, "         EM  :  RLON0 identifies central meridian of projection")
        Utils.AddLineTo(TextForFile, "         RLAT0 is REPLACED by 0.0N (Equator)")
        Utils.AddLineTo(TextForFile, "         LAZA:  RLON0 identifies longitude of tangent-point of mapping plane")
        Utils.AddLineTo(TextForFile, "         RLAT0 identifies latitude of tangent-point of mapping plane")
        Utils.AddLineTo(TextForFile, "         ")
        Utils.AddLineTo(TextForFile, "         ")

        Utils.AddLineTo(TextForFile, "         Matching parallel(s) of latitude (decimal degrees) for projection")
        Utils.AddLineTo(TextForFile, "         (Used only if PMAP= LCC or PS)")
        ' Only LCC and PS set the matching parallels, and PS writes RLAT1 into both entries. For
        ' TTM, EM and LAZA the variables still hold the origin latitude and longitude from the
        ' block above, so those values appear as RLAT1 and RLAT2. Moving or removing the earlier
        ' block changes what is written here.
        Select Case Grid.ProjectionType
            Case "LCC"
                FEast = Grid.LCCRLat1
                FNorth = Grid.LCCRLat2
            Case "PS"
                FEast = Grid.PSRLat1
                FNorth = Grid.PSRLat1
        End Select

        Utils.AddLineTo(TextForFile, "         (RLAT1)                    No Default      ! RLAT1 = " &
            Utils.ConvLatDblToString(FEast) & " !")
        Utils.AddLineTo(TextForFile, "         (RLAT2)                    No Default      ! RLAT2 = " &
            Utils.ConvLatDblToString(FNorth) & " !")
        Utils.AddLineTo(TextForFile,
            "         LCC :  Projection cone slices through Earth's surface at RLAT1 and RLAT2")
        Utils.AddLineTo(TextForFile, "         PS  :  Projection plane slices through Earth at RLAT1")
        Utils.AddLineTo(TextForFile, "         (RLAT2 is not used)")
        Utils.AddLineTo(TextForFile, "         ")
        Utils.AddLineTo(TextForFile, "         ----------")
        Utils.AddLineTo(TextForFile, "         Note:  Latitudes and longitudes should be positive, and include a")
        Utils.AddLineTo(TextForFile, "                letter N,S,E, or W indicating north or south latitude, and")
        Utils.AddLineTo(TextForFile, "                east or west longitude.  For example,")
        Utils.AddLineTo(TextForFile, "                35.9  N Latitude  =  35.9N")
        Utils.AddLineTo(TextForFile, "                118.7 E Longitude = 118.7E")
        Utils.AddLineTo(TextForFile, "         ")
        Utils.AddLineTo(TextForFile, "         ")
        Utils.AddLineTo(TextForFile, "         Datum-Region")
        Utils.AddLineTo(TextForFile, "         ------------")
        Utils.AddLineTo(TextForFile, "         ")
        Utils.AddLineTo(TextForFile, "         The Datum-Region for the output coordinates is identified by a character")
        Utils.AddLineTo(TextForFile,
            "         string.  Many mapping products currently available use the model of the")
        Utils.AddLineTo(TextForFile, "         Earth known as the World Geodetic System 1984 (WGS-84).  Other local")
        Utils.AddLineTo(TextForFile,
            "         models may be in use, and their selection in MAKEGEO will make its output")
        Utils.AddLineTo(TextForFile, "         consistent with local mapping products.  The list of Datum-Regions with")
        Utils.AddLineTo(TextForFile, "         official transformation parameters is provided by the National Imagery")
        Utils.AddLineTo(TextForFile, "         and Mapping Agency (NIMA).")
        Utils.AddLineTo(TextForFile, "         ")
        Utils.AddLineTo(TextForFile, "         Datum-region for output coordinates")
        Utils.AddLineTo(TextForFile, "         (DATUM)                    Default: WGS-84    ! DATUM = " & Grid.DatumCode &
            "  !")

        Utils.AddLineTo(TextForFile, "         ")
        Utils.AddLineTo(TextForFile, "         ")
        Utils.AddLineTo(TextForFile, "         Grid")
        Utils.AddLineTo(TextForFile, "         ----")
        Utils.AddLineTo(TextForFile, "         ")
        Utils.AddLineTo(TextForFile, "         Reference point coordinates X,Y (km) for grid")
        Utils.AddLineTo(TextForFile, "         where(X Is Easting, Y Is Northing)")
        Utils.AddLineTo(TextForFile, "         (XREFKM)                   No Default      ! XREFKM = " & Grid.RefX & "  !")
        Utils.AddLineTo(TextForFile, "         (YREFKM)                   No Default      ! YREFKM = " & Grid.RefY & " !")
        Utils.AddLineTo(TextForFile, "         ")
        Utils.AddLineTo(TextForFile, "         Cartesian grid definition")
        Utils.AddLineTo(TextForFile, "         (Used only if IGRID=1,2)")
        Utils.AddLineTo(TextForFile, "         No. X grid cells (NX)      No default      ! NX = " & Grid.NX & " !")
        Utils.AddLineTo(TextForFile, "         No. Y grid cells (NY)      No default      ! NY = " & Grid.NY & "  !")
        Utils.AddLineTo(TextForFile, "         Grid Spacing (km)(DGRIDKM) No default      ! DGRIDKM = " & Grid.Resolution &
            " !")
        Utils.AddLineTo(TextForFile, "         ")
        Utils.AddLineTo(TextForFile, "         ")
        Utils.AddLineTo(TextForFile, "!END!")
        Utils.AddLineTo(TextForFile, "         ")
        Utils.AddLineTo(TextForFile, "--------------------------------------------------------------------------------")
        Utils.AddLineTo(TextForFile, " ")
        '******************* End of Input group 2 **********

        '******************* Start of Input group 3 ********
        Utils.AddLineTo(TextForFile, "INPUT GROUP: 3 -- Output Land Use")
        Utils.AddLineTo(TextForFile, "--------------")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, "-------------")
        Utils.AddLineTo(TextForFile, "Subgroup (3a)")
        Utils.AddLineTo(TextForFile, "-------------")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, "     Number of output land use categories")
        ' The count is upper bound plus one of the same array the OUTCAT loop walks, so NOUTCAT
        ' matches the number of OUTCAT values written below.
        Utils.AddLineTo(TextForFile, "     (NOUTCAT)                  Default: 14     ! NOUTCAT = " & OutputLUList.GetUpperBound(0) + 1 & " !")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, "     Output land use categories assigned to water")
        Utils.AddLineTo(TextForFile, "     range from IWAT1 to IWAT2 (inclusive)")
        Utils.AddLineTo(TextForFile, "     (IWAT1)                    Default: 50     ! IWAT1 = " & MinWaterLU & " !")
        Utils.AddLineTo(TextForFile, "     (IWAT2)                    Default: 55     ! IWAT2 = " & MaxWaterLU & " !")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, "        !END!")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, " ")

        Utils.AddLineTo(TextForFile, "-------------")
        Utils.AddLineTo(TextForFile, "Subgroup (3b)")
        Utils.AddLineTo(TextForFile, "-------------")
        Utils.AddLineTo(TextForFile, "                                                       a")
        Utils.AddLineTo(TextForFile, "           OUTPUT LAND USE CATEGORIES (NOUTCAT entries)")
        Utils.AddLineTo(TextForFile, "           --------------------------------------------")
        Utils.AddLineTo(TextForFile, " ")

        ' OUTCAT values are grouped ten per line, as the notes below require. DivRem gives i mod
        ' 10; a zero remainder flushes the previous group (except at i = 0) and starts a new one,
        ' and the last group is flushed after the loop. With the 14 defaults, the first line holds
        ' 10 through 61 and the second holds 62, 70, 80, 90. A zero-length OutputLUList skips the
        ' loop and still writes one OUTCAT line with an empty value.
        VarVal = ""
        For i = 0 To OutputLUList.GetUpperBound(0)
            Math.DivRem(i, 10, MidLine)
            If MidLine = 0 Then
                If i <> 0 Then
                    Utils.AddLineTo(TextForFile, "! OUTCAT =   " & VarVal & "!  !END!")
                End If
                VarVal = OutputLUList(i)
            Else
                VarVal += ", " & OutputLUList(i)
            End If
        Next
        Utils.AddLineTo(TextForFile, "! OUTCAT =   " & VarVal & "!  !END!")

        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, "-------------")
        Utils.AddLineTo(TextForFile, "    a")
        Utils.AddLineTo(TextForFile,
            "     List categories in ascending order (absolute value), with up to 10")
        Utils.AddLineTo(TextForFile, "     per line.  Each line is treated as a separate input subgroup and")
        Utils.AddLineTo(TextForFile, "     therefore must end with an input group terminator.")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, "--------------------------------------------------------------------------------")
        Utils.AddLineTo(TextForFile, " ")
        '******************* End of Input group 3 **********


        '******************* Start of Input group 4 ********
        Utils.AddLineTo(TextForFile, "INPUT GROUP: 4 -- Input Land Use (Defaults are set for USGS categories)")
        Utils.AddLineTo(TextForFile, "--------------")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, "-------------")
        Utils.AddLineTo(TextForFile, "Subgroup (4a)")
        Utils.AddLineTo(TextForFile, "-------------")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, "     Number of input land use categories")
        ' NINCAT and NUMWAT come from the array sizes, 38 and 5 with the defaults, so rows added
        ' to those arrays change the counts written here.
        Utils.AddLineTo(TextForFile, "     (NINCAT)                   Default: 38     ! NINCAT = " & InputLUList.GetUpperBound(0) + 1 & "  !")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, "     Number of input water categories")
        Utils.AddLineTo(TextForFile, "     (NUMWAT)                   Default: 5      ! NUMWAT = " & WaterLUList.GetUpperBound(0) + 1 & "   !")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, "     Number of input categories that are split")
        Utils.AddLineTo(TextForFile, "     by apportioning area among the other land")
        Utils.AddLineTo(TextForFile, "     use categories")
        ' FirstLine is reused as a flag meaning that no positive split value was found. Only row 0
        ' is scanned, column 0 included, so a split category ID stored there is enough to clear
        ' the flag. When a positive value is found, NSPLIT is the number of rows in SplitLUList,
        ' which is 1 with the shape InitLUList creates; otherwise it is 0. CDbl raises an
        ' exception for non-numeric text.
        FirstLine = True
        For j = 0 To SplitLUList.GetUpperBound(1)
            If CDbl(SplitLUList(0, j)) > 0.0 Then
                FirstLine = False
                Exit For
            End If
        Next

        If FirstLine Then
            Utils.AddLineTo(TextForFile, "          (NSPLIT)                   Default: 0      ! NSPLIT = 0   !")
        Else
            Utils.AddLineTo(TextForFile, "          (NSPLIT)                   Default: 0      ! NSPLIT = " & SplitLUList.GetUpperBound(0) + 1 & "   !")
        End If
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, "     Minimum fraction of cell covered by water required")
        Utils.AddLineTo(TextForFile, "     to define the dominant land use as water")
        Utils.AddLineTo(TextForFile, "     (CFRACT)                   Default: 0.5    ! CFRACT = " & MinFracOfCell & "  !")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, "     Land use category assigned to cell when")
        Utils.AddLineTo(TextForFile, "     no land use data are found")
        Utils.AddLineTo(TextForFile, "     (IMISS)                    Default: 55     ! IMISS = " & LUDataNotFoundValue & "   !")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, "     Minimum total fractional land use expected")
        Utils.AddLineTo(TextForFile, "     in a cell when land use data are available")
        Utils.AddLineTo(TextForFile, "     (FLUMIN)                   Default: 0.96   ! FLUMIN = " & MinThreshold & "  !")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, "     Method to obtain surface roughness when")
        Utils.AddLineTo(TextForFile, "     the surface is covered by snow")
        Utils.AddLineTo(TextForFile, "     (Used only if LSNOW = T)")
        ' MSRL and MSAL are written as 1 or 2 from their Boolean fields: True selects the computed
        ' method and False the user-defined table.
        If ConputedSurfaceRoughness Then
            Utils.AddLineTo(TextForFile, "     (MSRL)                     Default: 1      ! MSRL = 1 !")
        Else
            Utils.AddLineTo(TextForFile, "     (MSRL)                     Default: 1      ! MSRL = 2 !")
        End If

        Utils.AddLineTo(TextForFile, "       1 = Computed from effective obstacle height")
        Utils.AddLineTo(TextForFile, "       2 = User-defined table")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, "     Height Scale (m) for computing effective")
        Utils.AddLineTo(TextForFile, "     obstacle height (method MSRL=1)")
        Utils.AddLineTo(TextForFile, "     (Used only if LSNOW = T)")
        Utils.AddLineTo(TextForFile, "     (HSCL)                     Default: 10.    ! HSCL = " & HeightScale & " !")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, "     Method to obtain surface albedo when the")
        Utils.AddLineTo(TextForFile, "     surface is covered by snow")
        Utils.AddLineTo(TextForFile, "     (Used only if LSNOW = T)")
        If ConputedSurfaceAlbedo Then
            Utils.AddLineTo(TextForFile, "     (MSAL)                     Default: 1      ! MSAL = 1 !")
        Else
            Utils.AddLineTo(TextForFile, "     (MSAL)                     Default: 1      ! MSAL = 2 !")
        End If
        Utils.AddLineTo(TextForFile, "          1 = Computed using snow ages")
        Utils.AddLineTo(TextForFile, "          2 = Use user-defined table")
        Utils.AddLineTo(TextForFile, "          ")
        Utils.AddLineTo(TextForFile, "     Minimum snow depth (meters) when surface")
        Utils.AddLineTo(TextForFile, "     roughness is affected by snow")
        Utils.AddLineTo(TextForFile, "     (Used only if LSNOW = T)")
        Utils.AddLineTo(TextForFile, "     (SDPMIN)                   Default: 0.01   ! SDPMIN = " & MinSnowDepth & " !")
        Utils.AddLineTo(TextForFile, "     ")
        Utils.AddLineTo(TextForFile, "     !END!")
        Utils.AddLineTo(TextForFile, "     ")
        Utils.AddLineTo(TextForFile, "     ")


        Utils.AddLineTo(TextForFile, "-------------")
        Utils.AddLineTo(TextForFile, "Subgroup (4b)")
        Utils.AddLineTo(TextForFile, "-------------")
        Utils.AddLineTo(TextForFile, "                                                                   a")
        Utils.AddLineTo(TextForFile, "                LAND USE PROPERTIES AND OUTPUT MAP (NINCAT entries)")
        Utils.AddLineTo(TextForFile, "                ---------------------------------------------------")
        Utils.AddLineTo(TextForFile, "     ")
        Utils.AddLineTo(TextForFile, "          Input                                 Soil   Anthropogenic Leaf   Output")
        Utils.AddLineTo(TextForFile, "         Category    z0     Albedo    Bowen   Heat Flux  Heat Flux   Area  Category")
        Utils.AddLineTo(TextForFile, "            ID       (m)   (0 to 1)   Ratio   Parameter  (W/m**2)   Index     ID")
        Utils.AddLineTo(TextForFile, "          ------   ------   ------    ------  ---------  --------   ------  ------")

        ' Writes one subgroup line per input category: column 0 after "! X =", then columns 1 to 7
        ' with comma separators, then the terminator. Row 0 of the defaults gives "! X =   11,
        ' 0.5,    0.18,    1.0,    1.0,    0.0,    1.0,    10  !  !END!".
        For i = 0 To InputLUList.GetUpperBound(0)
            VarVal = "! X =   " & InputLUList(i, 0)
            For j = 1 To InputLUList.GetUpperBound(1)
                VarVal = VarVal & ",    " & InputLUList(i, j)
            Next
            VarVal = VarVal & "  !  !END!"
            Utils.AddLineTo(TextForFile, VarVal)
        Next

        Utils.AddLineTo(TextForFile, "    ")
        Utils.AddLineTo(TextForFile, "-------------")
        Utils.AddLineTo(TextForFile, "     a")
        Utils.AddLineTo(TextForFile,
            "      Data for each land use category are treated as a separate input")
        Utils.AddLineTo(TextForFile, "      subgroup and therefore must end with an input group terminator.")
        Utils.AddLineTo(TextForFile, "      ")
        Utils.AddLineTo(TextForFile, "      ")
        Utils.AddLineTo(TextForFile, "---------------------------------------------------------------------------")
        Utils.AddLineTo(TextForFile, "      Subgroup (4b) -- Example Values for WINTER Conditions Without Snow Cover --")
        Utils.AddLineTo(TextForFile, "      Alternate     --  (replace non-winter values above with similar values)  --")
        Utils.AddLineTo(TextForFile, "      ---------------------------------------------------------------------------")
        Utils.AddLineTo(TextForFile, "      ")
        Utils.AddLineTo(TextForFile, "           Input                                 Soil   Anthropogenic Leaf   Output")
        Utils.AddLineTo(TextForFile,
            "          Category    z0     Albedo    Bowen   Heat Flux  Heat Flux   Area  Category")
        Utils.AddLineTo(TextForFile, "             ID       (m)   (0 to 1)   Ratio   Parameter  (W/m**2)   Index     ID")
        Utils.AddLineTo(TextForFile, "           ------   ------   ------    ------  ---------  --------   ------  ------")
        Utils.AddLineTo(TextForFile, "      ")
        ' These example winter rows are fixed text behind * markers, so they do not change with
        ' InputLUList.
        Utils.AddLineTo(TextForFile,
            "      * X =   11,    0.5,     0.18,     1.0,     0.20,      0.0,      1.0,     10  *  *END*")
        Utils.AddLineTo(TextForFile,
            "      * X =   12,    1.0,     0.18,     1.5,     0.25,      0.0,      0.2,     10  *  *END*")
        Utils.AddLineTo(TextForFile,
            "      * X =   13,    1.0,     0.18,     1.5,     0.25,      0.0,      0.2,     10  *  *END*")
        Utils.AddLineTo(TextForFile,
            "      * X =   14,    1.0,     0.18,     1.5,     0.25,      0.0,      0.2,     10  *  *END*")
        Utils.AddLineTo(TextForFile,
            "      * X =   15,    1.0,     0.18,     1.5,     0.25,      0.0,      0.2,     10  *  *END*")
        Utils.AddLineTo(TextForFile,
            "      * X =   16,    1.0,     0.18,     1.5,     0.25,      0.0,      0.2,     10  *  *END*")
        Utils.AddLineTo(TextForFile,
            "      * X =   17,    1.0,     0.18,     1.5,     0.25,      0.0,      0.2,     10  *  *END*")
        Utils.AddLineTo(TextForFile,
            "      * X =   21,   0.02,     0.18,     0.7,     0.15,      0.0,      3.0,     20  *  *END*")
        Utils.AddLineTo(TextForFile,
            "      * X =   22,   0.02,     0.18,     0.7,     0.15,      0.0,      3.0,     20  *  *END*")
        Utils.AddLineTo(TextForFile,
            "      * X =   23,   0.02,     0.18,     0.7,     0.15,      0.0,      3.0,     20  *  *END*")
        Utils.AddLineTo(TextForFile,
            "      * X =   24,   0.02,     0.18,     0.7,     0.15,      0.0,      3.0,     20  *  *END*")
        Utils.AddLineTo(TextForFile,
            "      * X =   31,   0.01,     0.20,     1.0,     0.15,      0.0,      0.5,     30  *  *END*")
        Utils.AddLineTo(TextForFile,
            "      * X =   32,   0.01,     0.20,     1.0,     0.15,      0.0,      0.5,     30  *  *END*")
        Utils.AddLineTo(TextForFile,
            "      * X =   33,   0.01,     0.20,     1.0,     0.15,      0.0,      0.5,     30  *  *END*")
        Utils.AddLineTo(TextForFile,
            "      * X =   41,    0.6,     0.17,     1.0,     0.15,      0.0,      7.0,     40  *  *END*")
        Utils.AddLineTo(TextForFile,
            "      * X =   42,    1.3,     0.12,     0.8,     0.15,      0.0,      7.0,     40  *  *END*")
        Utils.AddLineTo(TextForFile,
            "      * X =   43,   0.95,     0.14,     0.9,     0.15,      0.0,      7.0,     40  *  *END*")
        Utils.AddLineTo(TextForFile,
            "      * X =   51,  0.001,      0.1,     0.0,      1.0,      0.0,      0.0,     51  *  *END*")
        Utils.AddLineTo(TextForFile,
            "      * X =   52,  0.001,      0.1,     0.0,      1.0,      0.0,      0.0,     51  *  *END*")
        Utils.AddLineTo(TextForFile,
            "      * X =   53,  0.001,      0.1,     0.0,      1.0,      0.0,      0.0,     51  *  *END*")
        Utils.AddLineTo(TextForFile,
            "      * X =   54,  0.001,      0.1,     0.0,      1.0,      0.0,      0.0,     54  *  *END*")
        Utils.AddLineTo(TextForFile,
            "      * X =   55,  0.001,      0.1,     0.0,      1.0,      0.0,      0.0,     55  *  *END*")
        Utils.AddLineTo(TextForFile,
            "      * X =   61,    0.6,     0.14,     0.3,     0.25,      0.0,      2.0,     61  *  *END*")
        Utils.AddLineTo(TextForFile,
            "      * X =   62,    0.2,     0.14,     0.1,     0.25,      0.0,      1.0,     62  *  *END*")
        Utils.AddLineTo(TextForFile,
            "      * X =   71,   0.05,      0.2,     1.5,     0.15,      0.0,     0.05,     70  *  *END*")
        Utils.AddLineTo(TextForFile,
            "      * X =   72,   0.05,      0.2,     1.5,     0.15,      0.0,     0.05,     70  *  *END*")
        Utils.AddLineTo(TextForFile,
            "      * X =   73,   0.05,      0.2,     1.5,     0.15,      0.0,     0.05,     70  *  *END*")
        Utils.AddLineTo(TextForFile,
            "      * X =   74,   0.05,      0.2,     1.5,     0.15,      0.0,     0.05,     70  *  *END*")
        Utils.AddLineTo(TextForFile,
            "      * X =   75,   0.05,      0.2,     1.5,     0.15,      0.0,     0.05,     70  *  *END*")
        Utils.AddLineTo(TextForFile,
            "      * X =   76,   0.05,      0.2,     1.5,     0.15,      0.0,     0.05,     70  *  *END*")
        Utils.AddLineTo(TextForFile,
            "      * X =   77,   0.05,      0.2,     1.5,     0.15,      0.0,     0.05,     70  *  *END*")
        Utils.AddLineTo(TextForFile,
            "      * X =   81,    0.1,      0.2,     1.0,     0.15,      0.0,      0.0,     80  *  *END*")
        Utils.AddLineTo(TextForFile,
            "      * X =   82,    0.1,      0.2,     1.0,     0.15,      0.0,      0.0,     80  *  *END*")
        Utils.AddLineTo(TextForFile,
            "      * X =   83,    0.1,      0.2,     1.0,     0.15,      0.0,      0.0,     80  *  *END*")
        Utils.AddLineTo(TextForFile,
            "      * X =   84,    0.1,      0.2,     1.0,     0.15,      0.0,      0.0,     80  *  *END*")
        Utils.AddLineTo(TextForFile,
            "      * X =   85,    0.1,      0.2,     1.0,     0.15,      0.0,      0.0,     80  *  *END*")
        Utils.AddLineTo(TextForFile,
            "      * X =   91,  0.002,      0.7,     0.5,     0.15,      0.0,      0.0,     90  *  *END*")
        Utils.AddLineTo(TextForFile,
            "      * X =   92,  0.002,      0.7,     0.5,     0.15,      0.0,      0.0,     90  *  *END*")
        Utils.AddLineTo(TextForFile, "      ")
        Utils.AddLineTo(TextForFile, "      ")
        Utils.AddLineTo(TextForFile, "-------------")
        Utils.AddLineTo(TextForFile, "Subgroup (4c)    (Read only when LSNOW=T)")
        Utils.AddLineTo(TextForFile, "-------------")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, "                                                                      a, b")
        Utils.AddLineTo(TextForFile, "       SNOW-COVERED LAND USE PROPERTIES AND OUTPUT MAP (NINCAT entries)")
        Utils.AddLineTo(TextForFile, "       ----------------------------------------------------------------")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, "     Input                                 Soil   Anthropogenic Leaf   Output")
        Utils.AddLineTo(TextForFile, "    Category    z0     Albedo    Bowen   Heat Flux  Heat Flux   Area  Category")
        Utils.AddLineTo(TextForFile, "       ID       (m)   (0 to 1)   Ratio   Parameter  (W/m**2)   Index     ID")
        Utils.AddLineTo(TextForFile, "     ------   ------   ------    ------  ---------  --------   ------  ------")

        ' Snow-covered rows use the XS name and the same column layout as the X rows. Their
        ' delimiters depend on SnowGridProcessed, so the block is active exactly when LSNOW = T is
        ' written in group 1.
        For i = 0 To SnowCoveredLUList.GetUpperBound(0)
            If SnowGridProcessed Then
                VarVal = "! XS =   " & SnowCoveredLUList(i, 0)
            Else
                VarVal = "* XS =   " & SnowCoveredLUList(i, 0)
            End If
            For j = 1 To SnowCoveredLUList.GetUpperBound(1)
                VarVal = VarVal & ",    " & SnowCoveredLUList(i, j)
            Next
            If SnowGridProcessed Then
                VarVal = VarVal & "  !  !END!"
            Else
                VarVal = VarVal & "  *  *END*"
            End If
            Utils.AddLineTo(TextForFile, VarVal)
        Next

        Utils.AddLineTo(TextForFile, "-------------")
        Utils.AddLineTo(TextForFile, "   a")
        Utils.AddLineTo(TextForFile,
            "     Data for each land use category are treated as a separate input")
        Utils.AddLineTo(TextForFile, "     subgroup and therefore must end with an input group terminator.")
        Utils.AddLineTo(TextForFile, "   b")
        Utils.AddLineTo(TextForFile, "     Subgroup 4c is read only when LSNOW=T.  When LSNOW=F, this section")
        Utils.AddLineTo(TextForFile, "     must not be active.  To de-activate, change the delimiters to a")
        Utils.AddLineTo(TextForFile, "     comment marker such as '*'.  To activate, change the delimiters to")
        Utils.AddLineTo(TextForFile, "     an exclamation point.")
        Utils.AddLineTo(TextForFile, "     ")
        Utils.AddLineTo(TextForFile, "     ")
        Utils.AddLineTo(TextForFile, "     -------------")
        Utils.AddLineTo(TextForFile, "     Subgroup (4d)    (Read only when LSNOW=T)")
        Utils.AddLineTo(TextForFile, "     -------------")
        Utils.AddLineTo(TextForFile, "     ")
        Utils.AddLineTo(TextForFile, "         Parameters for Snow-Age adjustment to surface albedo")
        Utils.AddLineTo(TextForFile,
            "         Snow Time-Scale (days) : Number of days from last snow when snow becomes dirty.")
        Utils.AddLineTo(TextForFile,
            "         Albedo Reduction Factor: Reduces albedo when snow becomes dirty. ")
        Utils.AddLineTo(TextForFile, "                                  The amount the albedo is reduced is product of this")
        Utils.AddLineTo(TextForFile,
            "                                  factor and the albedo difference between the surface")
        Utils.AddLineTo(TextForFile, "                                  with and without snow.")
        Utils.AddLineTo(TextForFile, "     ")
        Utils.AddLineTo(TextForFile, "                                                        a, b")
        Utils.AddLineTo(TextForFile, "         SNOW-AGE TIME SCALE AND ALBEDO REDUCTION FACTOR")
        Utils.AddLineTo(TextForFile, "         -----------------------------------------------")
        Utils.AddLineTo(TextForFile, "                       (With snow cover)")
        Utils.AddLineTo(TextForFile, "     ")
        Utils.AddLineTo(TextForFile, "          Input         Snow            Albedo")
        Utils.AddLineTo(TextForFile, "         Category    Time Scale        Reduction ")
        Utils.AddLineTo(TextForFile, "            ID         (days)           Factor")
        Utils.AddLineTo(TextForFile, "          ------       ------           ------  ")

        ' The loop runs over SnowAgeAdjustList but takes the category ID from SnowCoveredLUList at
        ' the same index, so SnowCoveredLUList needs at least as many rows; InitLUList gives both
        ' 38. With the defaults, row 0 gives XF = 11, 7, 0.5, with ! or * delimiters chosen as in
        ' subgroup 4c.
        For i = 0 To SnowAgeAdjustList.GetUpperBound(0)
            If SnowGridProcessed Then
                Utils.AddLineTo(TextForFile, "  ! XF = " & SnowCoveredLUList(i, 0) & ",         " & SnowAgeAdjustList(i, 0) & ",               " & SnowAgeAdjustList(i, 1) & " !  !END!")
            Else
                Utils.AddLineTo(TextForFile, "  * XF = " & SnowCoveredLUList(i, 0) & ",         " & SnowAgeAdjustList(i, 0) & ",               " & SnowAgeAdjustList(i, 1) & " *  *END*")
            End If
        Next

        Utils.AddLineTo(TextForFile, "   ")
        Utils.AddLineTo(TextForFile, "-------------")
        Utils.AddLineTo(TextForFile, "      a")
        Utils.AddLineTo(TextForFile,
            "       Data for each land use category are treated as a separate input")
        Utils.AddLineTo(TextForFile, "   subgroup and therefore must end with an input group terminator.")
        Utils.AddLineTo(TextForFile, "      b")
        Utils.AddLineTo(TextForFile, "       Subgroup 4d is read only when LSNOW=T.  When LSNOW=F, this section")
        Utils.AddLineTo(TextForFile, "       must not be active.  To de-activate, change the delimiters to a")
        Utils.AddLineTo(TextForFile, "       comment marker such as '*'.  To activate, change the delimiters to")
        Utils.AddLineTo(TextForFile, "       an exclamation point.")
        Utils.AddLineTo(TextForFile, "       ")
        Utils.AddLineTo(TextForFile, "       ")

        Utils.AddLineTo(TextForFile, "-------------")
        Utils.AddLineTo(TextForFile, "Subgroup (4e)")
        Utils.AddLineTo(TextForFile, "-------------")
        Utils.AddLineTo(TextForFile, "                                                            a")
        Utils.AddLineTo(TextForFile, "           INPUT CATEGORIES DEFINED AS WATER (NUMWAT entries)")
        Utils.AddLineTo(TextForFile, "           --------------------------------------------------")
        Utils.AddLineTo(TextForFile, " ")
        ' One IWAT line per water category; with the defaults these are 51 to 55.
        For i = 0 To WaterLUList.GetUpperBound(0)
            Utils.AddLineTo(TextForFile, "! IWAT =   " & WaterLUList(i) & "  !  !END!")
        Next
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, "-------------")
        Utils.AddLineTo(TextForFile, "     a")
        Utils.AddLineTo(TextForFile,
            "      Each water category ID is read as a separate input")
        Utils.AddLineTo(TextForFile, "      subgroup and therefore must end with an input group terminator.")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, "-------------")
        Utils.AddLineTo(TextForFile, "Subgroup (4f)")
        Utils.AddLineTo(TextForFile, "-------------")
        Utils.AddLineTo(TextForFile, "                                                        a")
        Utils.AddLineTo(TextForFile, "           CATEGORY SPLIT INFORMATION (NSPLIT Categories)")
        Utils.AddLineTo(TextForFile, "           ----------------------------------------------")
        Utils.AddLineTo(TextForFile, " ")
        Utils.AddLineTo(TextForFile, "                Split        To       Amount")
        Utils.AddLineTo(TextForFile, "               Category   Category   of Split")
        Utils.AddLineTo(TextForFile, "                  ID         ID        (%)")
        Utils.AddLineTo(TextForFile, "               --------   --------   --------")
        Utils.AddLineTo(TextForFile, "               ")
        ' XSPLIT lines are written for the cells above zero, as NSPLIT counts them. The split
        ' category comes from column 0 of the row; column j receives for row j - 1 of InputLUList.
        For i = 0 To SplitLUList.GetUpperBound(0)
            For j = 1 To SplitLUList.GetUpperBound(1)
                ' Only positive cells become XSPLIT lines. For example, if row 0 holds "31" in
                ' column 0 and "40" in column 5, the receiving category is InputLUList(4, 0), ID
                ' 15, and the line reads "! XSPLIT =    31,        15,       40  !  !END!". CDbl
                ' raises an exception for a non-numeric cell.
                If CDbl(SplitLUList(i, j)) > 0 Then
                    Utils.AddLineTo(TextForFile, "! XSPLIT =    " & SplitLUList(i, 0) & ",        " & InputLUList(j - 1, 0) & ",       " & SplitLUList(i, j) & "  !  !END!")
                End If
            Next
        Next
        Utils.AddLineTo(TextForFile, "   ")
        Utils.AddLineTo(TextForFile, "-------------")
        Utils.AddLineTo(TextForFile, "     a")
        Utils.AddLineTo(TextForFile,
            "      Each assignment is read as a separate input subgroup and therefore")
        Utils.AddLineTo(TextForFile, "      must end with an input group terminator.  A total of NSPLIT input")
        Utils.AddLineTo(TextForFile, "      land use categories must be listed, and the % split from each one")
        Utils.AddLineTo(TextForFile, "      of these to all receiving land use categories must sum to 100.0%")
        Utils.AddLineTo(TextForFile, "      ")
        Utils.AddLineTo(TextForFile,
            "--------------------------------------------------------------------------------")
        Utils.AddLineTo(TextForFile, "NIMA Datum-Regions  (Documentation Section)")
        Utils.AddLineTo(TextForFile,
            "--------------------------------------------------------------------------------")
        Utils.AddLineTo(TextForFile, "WGS-84    WGS-84 Reference Ellipsoid and Geoid, Global coverage (WGS84)")
        Utils.AddLineTo(TextForFile, "NAS-C     NORTH AMERICAN 1927 Clarke 1866 Spheroid, MEAN FOR CONUS (NAD27)")
        Utils.AddLineTo(TextForFile, "NAR-C     NORTH AMERICAN 1983 GRS 80 Spheroid, MEAN FOR CONUS (NAD83)")
        Utils.AddLineTo(TextForFile, "NWS-84    NWS 6370KM Radius, Sphere")
        Utils.AddLineTo(TextForFile, " ")
        '******************* End of Input group 4 **********

        Try
            ' The text is written in one call that replaces any existing file. Exceptions are
            ' caught and shown to the user, so a failed save does not reach the caller.
            System.IO.File.WriteAllText(filename, TextForFile)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Returns the text before the first closing parenthesis, with opening parentheses removed and
    ''' outer spaces trimmed; for example, "(UTM) zone" gives "UTM". A string with no ) is returned
    ''' whole with its ( characters removed, and an empty string gives an empty string.
    ''' </summary>
    Public Function GetFileFormat(ByVal s As String) As String
        Dim words As String()

        words = Split(s, ")")
        words(0) = words(0).Replace("(", "")
        Return Trim(words(0))
    End Function

    ''' <summary>
    ''' Resolves a name first against WorkingDirectory and then as given. Each candidate is
    ''' converted through Utils.GetShortPathName with the WindowsXP length setting, and the first
    ''' one that exists is returned; the conversion is repeated to build the return value. An empty
    ''' result means neither candidate exists, and Save then writes an empty file entry.
    ''' </summary>
    Private Function GetShortFileName(FileName As String) As String
        If System.IO.File.Exists(Utils.GetShortPathName(WorkingDirectory & "\" & FileName, Utils.DirectoryPathLength.WindowsXP)) Then
            Return Utils.GetShortPathName(WorkingDirectory & "\" & FileName, Utils.DirectoryPathLength.WindowsXP)
        ElseIf System.IO.File.Exists(Utils.GetShortPathName(FileName, Utils.DirectoryPathLength.WindowsXP)) Then
            Return Utils.GetShortPathName(FileName, Utils.DirectoryPathLength.WindowsXP)
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Without WorkDir, the name is joined to WorkingDirectory with a backslash. With WorkDir, the
    ''' two are concatenated directly, so the caller's WorkDir must already end in a separator, such
    ''' as a directory ending in \ followed by lu.dat.
    ''' </summary>
    Public Function IsFileWithRelPathExist(ByVal FileName As String, Optional ByVal WorkDir As String = "") As Boolean
        If WorkDir = "" Then
            Return System.IO.File.Exists(WorkingDirectory & ("\" & FileName))
        End If
        Return System.IO.File.Exists(WorkDir & FileName)
    End Function

End Class
