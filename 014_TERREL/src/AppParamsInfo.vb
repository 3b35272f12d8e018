' Holds the settings of a terrain-processing control file in memory and moves them between a
' configuration object, a keyword control file and the program's other code. Initialise must run
' first: it stores the ConfigFileInfo, sets defaults, sizes the terrain-file arrays and creates
' Grid. Read then splits the control file into lines, hands each line to ParseInpData and passes
' every non-empty name/value pair to AssignVar, which sets a field or a Grid member and, for LXY,
' loads the discrete-point list through ReadXYInputFile. Save first writes that point list
' (RecList) when needed and then writes the whole control file text, and UpdateCALPROConfig pushes
' three values back to the stored configuration.
Imports System.IO
''' <summary>
''' Keyword order inside a control file matters because AssignVar works on state left by earlier
''' keywords. XYINP must come before LXY, NTDF before the terrain entries, PMAP before the
''' projection values, and NRING or NRAYS before DISKM or ANGDEG lines. The class also sets MSHEET,
''' which it does not declare itself.
''' </summary>
Public Class AppParamsInfo
    ''' <summary>
    ''' Initialise clears this flag, and no other code in this class sets it.
    ''' </summary>
    Public ParamsEdited As Boolean
    Public ControlFile As String
    Public WorkingDirectory As String
    Public ExecutableFile As String
    Public ParameterFile As String
    Public DataOutputFile As String
    Public ListOutputFile As String
    Public GriddedPlotFile As String
    Public ContFile As String
    Public RawDataFile As String
    Public IsFilePacked As Boolean
    Public IsFileFormatted As Boolean
    Public TextEditor As String
    ''' <summary>
    ''' Defaults to True in Initialise, is replaced by LCFILES when a file is read, and is written
    ''' back by Save as the letter T or F.
    ''' </summary>
    Public ConvertFileNameToLowerCase As Boolean
    'Variables used in the Processing Period Parameters group
    Public ProcPeriodStartDate As Date
    Public ProcPeriodEndDate As Date
    Public ProcPeriodStartTime As Time
    Public ProcPeriodEndTime As Time
    Public JulianDayStart As Integer
    Public JulianDayEnd As Integer
    Public TimeZoneIndex As Integer
    'Variables used in the Grid Information for Processing of Terrain Data group
    Public Grid As GridSettings
    ''' <summary>
    ''' Initialise sets this only when GRID_PATHNAME names a grid that Grid.Read accepts. Read sets
    ''' it to True whenever parsing finishes without a keyword being rejected.
    ''' </summary>
    Public IsGridLoaded As Boolean
    'Variables used in the Other Input and Output Files parameter group
    Public IsPrevDatUsed As Boolean
    Public IsPrevDatFormatted As Boolean
    ''' <summary>
    ''' This array and TerrainFileFormat are parallel: slot i pairs a file name with the keyword it
    ''' was read under (for example SRTM3). NTDF sets their size. FileCount is the next free slot.
    ''' </summary>
    Public TerrainFileName() As String
    Public TerrainFileFormat() As String
    ''' <summary>
    ''' Counts the terrain entries stored so far in the current Read. Read resets it to 0, and each
    ''' terrain keyword in AssignVar fills one slot and increments it.
    ''' </summary>
    Private FileCount As Integer
    Public xyInputFileName As String
    ''' <summary>
    ''' Set by ReadXYInputFile to either the input file itself or a sibling "_converted" file. Save
    ''' writes RecList to this path and puts its short name after XYINP, so the processor reads this
    ''' file rather than xyInputFileName.
    ''' </summary>
    Public xyValidFormatFilename As String
    ''' <summary>
    ''' Filled from the NXYCOL text by implicit conversion, so a non-numeric NXYCOL value throws
    ''' while Read is running.
    ''' </summary>
    Public xyValidColCount As Integer
    Public xyOutputFileName As String
    ''' <summary>
    ''' Holds one row per discrete point. Column 0 is the point's number or label, and the columns
    ''' after it are the values. Both point readers fill it, and Save writes columns 1 onward back
    ''' out.
    ''' </summary>
    Public RecList(,) As Double
    Public GridType As Integer
    Public ElevMethod As Integer
    ''' <summary>
    ''' Holds the XYRADKM text exactly as read. Initialise assigns the number 0.0, which the string
    ''' field stores as "0".
    ''' </summary>
    Public ElevMethodVal As String
    Public XYElevationsProcessed As Boolean
    Public CoastLineProcessed As Boolean
    Public DataPercentageThreshold As String
    Public OutputFormatIndex As String
    Public PrevTerDatFile As String
    Public PrevTerDatFileUsed As Boolean
    Public RawCoastDataUsed As Boolean
    Public DataPointFileName As String
    Public BLNFileName As String
    Public MissingDataOceanIndex As String
    Public MissingDataMainIndex As String
    Public NoisyDataOceanIndex As String
    Public NoisyDataMainIndex As String
    Public DefElevationOcean As String
    Public DefElevationMain As String
    Public MinElevationOcean As String
    Public MinElevationMain As String
    Public InterpolationCarriedOut As Boolean
    Public InterpolationSearchRadius As String

    ''' <summary>
    ''' Kept from Initialise so that UpdateCALPROConfig can later write the working directory and
    ''' the two file paths back and save them.
    ''' </summary>
    Private ConfigFileCopy As ConfigFileInfo
    ''' <summary>
    ''' Initialise the program settings so the editor will work with the way it was setup by the model before.
    ''' </summary>
    ''' <param name="configFile">ConfigFileInfo object that provides configurations to write to and read from the file. This variable will contain initial information from config file that an be use</param>
    Public Sub Initialise(ByVal configFile As ConfigFileInfo)
        Dim ExecutePath As String
        Dim Txt As String

        ' The application's own folder is the fallback for the working directory, the executable
        ' and the parameter file whenever the configuration gives nothing usable.
        ExecutePath = My.Application.Info.DirectoryPath
        ParamsEdited = False
        ConfigFileCopy = configFile
        ConvertFileNameToLowerCase = True
        ControlFile = "Untitled"
        ' A new, unsaved setup starts with MSHEET 1, while Read resets it to 0 before parsing. A
        ' file that omits MSHEET therefore ends with 0, not 1.
        MSHEET = 1
        ' An empty WorkDir in the configuration falls back to the application folder.
        If Not configFile.WorkDir = "" Then
            WorkingDirectory = configFile.WorkDir
        Else
            WorkingDirectory = ExecutePath
        End If
        'Remove the trailing "\" in the end of working directory to comply with Digest format
        If Right(Trim(WorkingDirectory), 1) = "\" Then WorkingDirectory = Left(Trim(WorkingDirectory), Len(WorkingDirectory) - 1)
        ' The path stored under the AppName & "_EXE" key wins only if that file exists. Otherwise
        ' the program uses AppName & ".exe" beside the application, and if neither exists the
        ' field is left empty for the user to choose.
        If File.Exists(configFile.Find(AppName & "_EXE")) Then
            ExecutableFile = configFile.Find(AppName & "_EXE")
        ElseIf File.Exists(ExecutePath & "\" & AppName & ".exe") Then
            ExecutableFile = ExecutePath & "\" & AppName & ".exe"
        Else
            ExecutableFile = ""
        End If
        ' Chooses the parameter file in the same order as the executable: first the configured
        ' AppName & "_PARAM" path if it exists, then params.trl in the application folder, and
        ' otherwise an empty string.
        If File.Exists(configFile.Find(AppName & "_PARAM")) Then
            ParameterFile = configFile.Find(AppName & "_PARAM")
        ElseIf File.Exists(ExecutePath & "\params.trl") Then
            ParameterFile = ExecutePath & "\params.trl"
        Else
            ParameterFile = ""
        End If
        ListOutputFile = AppName & ".lst"
        xyValidFormatFilename = ""
        'Initialisation of fields in Input and Output files parameter
        ReDim TerrainFileName(0)
        ReDim TerrainFileFormat(0)
        DataOutputFile = "terrel.dat"
        GriddedPlotFile = "qaterr.grd"
        ContFile = "terrel.sav"
        xyInputFileName = ""
        RawDataFile = "rawdata.dat"
        IsFileFormatted = True
        IsFilePacked = False
        TextEditor = configFile.TxtEditor
        ElevMethod = 0
        ' ElevMethodVal is a String, so this numeric default is stored as the text "0".
        ElevMethodVal = 0.0
        XYElevationsProcessed = False
        CoastLineProcessed = False
        ' These defaults are strings, like the values Read stores, so Save can write them without
        ' formatting. The "75" threshold matches the default that Save prints beside ITHRES.
        DataPercentageThreshold = "75"
        PrevTerDatFileUsed = False
        RawCoastDataUsed = True
        DefElevationMain = "0.0"
        DefElevationOcean = "0.0"
        MinElevationOcean = "0.0"
        MinElevationMain = "1.0"
        ' The integer literals become the strings "0", "0", "3" and "0". They match the INOISEREP
        ' (0,0) and ITERREP (3,0) defaults that Save prints, and the elevation strings above match
        ' ZNOISE (0.,1.) and TERDEF (0.,0.).
        NoisyDataOceanIndex = 0
        NoisyDataMainIndex = 0
        MissingDataOceanIndex = 3
        MissingDataMainIndex = 0
        InterpolationCarriedOut = False
        ' Stored as the string "1". Save prints it after IMODEL, where 1 is the default.
        OutputFormatIndex = 1
        'Initialise the Grid Information for Processing Terrain Data
        IsGridLoaded = False
        GridType = 1
        ' A grid path in the configuration preloads Grid, so its values serve until a control file
        ' overrides them keyword by keyword.
        Txt = ConfigFileCopy.Find("GRID_PATHNAME")
        Grid = New GridSettings
        ' The nested single-line If calls Grid.Read only for a non-empty path. IsGridLoaded
        ' changes only when that read succeeds, so a failed read leaves it False and keeps the
        ' fresh Grid.
        If Not Txt = "" Then If Grid.Read(Txt) Then IsGridLoaded = True
    End Sub

    ''' <summary>
    '''  Read all parameters of interest from input file in memory for use by other functions in the program
    ''' </summary>
    ''' <param name="InputFileName">Full path name to the file to be read in</param>
    ''' <returns>Return True in case of successful otherwise return False</returns>
    ''' <remarks></remarks>
    Public Function Read(ByVal InputFileName As String) As Boolean
        Dim Lines() As String
        Dim FileContent As String
        Dim ErrMsg As String
        Dim i As Integer
        Dim VarName, VarVal As String
        Dim ErrCount As Integer
        Dim ExitNow As Boolean
        Dim Response As MsgBoxResult
        Dim ListSeparator As String

        ErrCount = 0
        ' ParseInpData receives a comma as the list separator, so multi-value keywords such as
        ' INOISEREP reach AssignVar as comma-joined text.
        ListSeparator = ","
        VarVal = ""
        VarName = ""
        MSHEET = 0  'Set default method to read terrain data files. Then if "MSHEET" variable is found, change it.
        FileContent = File.ReadAllText(InputFileName)
        ' Resetting the slot counter lets the terrain entries of this file fill TerrainFileName
        ' from slot 0, even if an earlier Read had filled slots.
        FileCount = 0
        ' Removing LF and then splitting on CR gives one entry per line for both CRLF and CR-only
        ' files. For example, "A=1" CR LF "B=2" becomes the two entries "A=1" and "B=2", while an
        ' LF-only file becomes the single entry "A=1B=2".
        FileContent = FileContent.Replace(vbLf, "")
        Lines = FileContent.Split(vbCr)
        i = 0
        Do While i < Lines.Length
            ' Lines that ParseInpData accepts but whose value is blank are skipped, so the field
            ' keeps its Initialise default. A rejected keyword ends the whole read at once.
            If ParseInpData(Lines, i, VarName, VarVal, ListSeparator) Then
                If Len(Trim(VarVal)) <> 0 Then
                    If Not AssignVar(VarName, VarVal) Then
                        Return False
                    End If
                End If
            Else
                ' Lines that ParseInpData rejects are counted rather than stopping the read. This
                ' tolerates a few stray lines in a file that is otherwise valid.
                ErrCount += 1
            End If
            'Jump to new line
            i += 1
            ' The prompt appears on the fourth failure counted since the last reset. Yes clears
            ' the counter and keeps reading, so the prompt can come back after four more failures.
            ' No leaves the loop, and the method still goes on to set IsGridLoaded and return
            ' True.
            If ErrCount > 3 Then
                ErrMsg = "There have been more than 3 errors in the Input File " & InputFileName & ".  Input file may not be a CALMET control file.  Do wish to continue reading the file?"
                Response = MsgBox(ErrMsg, MsgBoxStyle.YesNo, AppName)
                If Response = MsgBoxResult.Yes Then
                    ErrCount = 0
                    ExitNow = True
                Else
                    ExitNow = False
                    Exit Do
                End If
            End If
        Loop
        IsGridLoaded = True
        Return True
    End Function

    ''' <summary>
    ''' New Date throws ArgumentOutOfRangeException for a month outside 1 to 12 or a day beyond the
    ''' month's length. No range check happens before that constructor call.
    ''' </summary>
    Private Function ConvYearMonthDayIntoDate(Year As Integer, Month As Integer, Day As Integer) As Date
        Dim Result As Date
        Result = New Date(Year, Month, Day)
        Return Result
    End Function

    ''' <summary>
    ''' Push parameters updated in the program to the cofiguration file, while the actual update to the file itself will be done by the Save sub
    ''' </summary>
    ''' <returns>Return True if execute succesfully or False otherwise</returns>
    ''' <remarks>CALPRO config file has only 3 values that can be updated here, and they are working directory, executable full path and parameters file full path</remarks>
    Public Function UpdateCALPROConfig() As Boolean
        ' WorkDir is assigned directly, while the two paths go through Replace under the
        ' AppName-based keys that Initialise read them from.
        ConfigFileCopy.WorkDir = WorkingDirectory
        ConfigFileCopy.Replace(AppName & "_EXE", ExecutableFile)
        ConfigFileCopy.Replace(AppName & "_PARAM", ParameterFile)
        'Call save information change in configuration file to disk and then reload it into memory
        ConfigFileCopy.Update()
        ' IsWriteOk is checked after Update has run, so it reflects this save. The stored
        ' ErrorMessage is preferred when it is non-empty, and otherwise a generic message is
        ' shown.
        If Not ConfigFileCopy.IsWriteOk Then
            If Not ConfigFileCopy.ErrorMessage = "" Then
                MsgBox(ConfigFileCopy.ErrorMessage, MsgBoxStyle.Exclamation)
            Else
                MsgBox("Problem while writting the CALPRO config file", MsgBoxStyle.Exclamation)
            End If
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Assign Value to a specified variable in the program. Based on the structure of the data type of the variable in question
    ''' </summary>
    ''' <param name="VarName">Variable name in the program</param>
    ''' <param name="VarVal">Value assigned to VarName. VarVal is an object which can be of any dataype that User can manipulate (Default object is string)</param>
    ''' <returns>Return True if execute succesfully or False otherwise</returns>
    ''' <remarks></remarks>
    Private Function AssignVar(ByVal VarName As String, ByVal VarVal As Object) As Boolean
        Dim temp() As String
        Dim TrimName As String

        ' Only the name is trimmed before the exact match against the keyword list below. The
        ' value is trimmed separately in each branch that stores text.
        TrimName = Trim(VarName)
        Select Case TrimName
            'Grab information for the internal members variable and use the set function to assign them to the Model Parameters variable
            Case "NTDF"
                ' NTDF sizes both terrain arrays and discards any names already in them. For
                ' example, NTDF = 3 gives slots 0 to 2, and NTDF = 0 gives ReDim with bound -1,
                ' which creates empty arrays. Save then writes NTDF = 0 and no entry lines.
                ' FileCount is not reset here, so NTDF should come before the terrain keywords.
                If IsNumeric(VarVal) Then
                    ReDim TerrainFileName(CInt(VarVal) - 1)
                    ReDim TerrainFileFormat(CInt(VarVal) - 1)
                Else
                    Return False
                End If
            Case "OUTFIL"
                ' File names are stored as trimmed text and are not checked for existence. Save
                ' writes most of them back unchanged, and runs some through GetShortFileName.
                DataOutputFile = Trim(VarVal)
            Case "LSTFIL"
                ListOutputFile = Trim(VarVal)
            Case "PLTFIL"
                GriddedPlotFile = Trim(VarVal)
            Case "RAWECHO"
                RawDataFile = Trim(VarVal)
            Case "PREVFIL"
                PrevTerDatFile = Trim(VarVal)
            Case "SAVEFIL"
                ContFile = Trim(VarVal)
            Case "XYINP"
                xyInputFileName = Trim(VarVal)
            Case "XYOUT"
                xyOutputFileName = Trim(VarVal)
            Case "GSHHSIN"
                DataPointFileName = Trim(VarVal)
            Case "COASTBLN"
                BLNFileName = Trim(VarVal)
            ' LRAWECHO is accepted so it does not reach Case Else, but its value is dropped. Save
            ' always writes LRAWECHO = F.
            Case "LRAWECHO"
            Case "USGS90", "USGS30", "ARM3", "3CD", "DMDF", _
                  "CDED", "SRTM1", "SRTM3", "GTOPO30", _
                  "USGSLA", "NZGEN", "GEN", "GEOTIFF"
                ' Each terrain keyword takes the next slot. For example, after NTDF = 2, "SRTM3 =
                ' a.dem" fills slot 0 and "GEN = b.txt" fills slot 1. A third entry would index
                ' past the arrays and throw.
                TerrainFileName(FileCount) = Trim(VarVal)
                TerrainFileFormat(FileCount) = Trim(VarName)
                FileCount += 1
            Case "LXY"
                ' When LXY is true, the point file is looked for first as given, then relative to
                ' WorkingDirectory, then through GetLongPathName. If none of these exists, nothing
                ' is loaded and RecList keeps its earlier contents. ReadXYInputFile's result does
                ' not change what AssignVar returns.
                XYElevationsProcessed = ConvStringToBool(Trim(VarVal))
                If XYElevationsProcessed Then
                    If File.Exists(xyInputFileName) Then
                        ReadXYInputFile(xyInputFileName)
                    ElseIf File.Exists(WorkingDirectory & "\" & xyInputFileName) Then
                        ReadXYInputFile(WorkingDirectory & "\" & xyInputFileName)
                    ElseIf File.Exists(GetLongPathName(xyInputFileName, DirectoryPathLength.WindowsXP)) Then
                        ReadXYInputFile(GetLongPathName(xyInputFileName, DirectoryPathLength.WindowsXP))
                    End If
                End If
            Case "LPREV"
                PrevTerDatFileUsed = ConvStringToBool(Trim(VarVal))
            ' The flag becomes an index: LINTXY = F (peaks) gives ElevMethod 0 and T
            ' (interpolation) gives 1, as the discrete points form shows them. Save maps it back.
            Case "LINTXY"
                If Not ConvStringToBool(Trim(VarVal)) Then
                    ElevMethod = 0
                Else
                    ElevMethod = 1
                End If
            Case "NXYCOL"
                ' The trimmed text is converted implicitly to the Integer field, so "4" becomes 4
                ' and non-numeric text throws.
                xyValidColCount = Trim(VarVal)
            Case "XYRADKM"
                ElevMethodVal = Trim(VarVal)
            Case "LCOAST"
                CoastLineProcessed = ConvStringToBool(VarVal)
            Case "LBLNREAD"
                ' LBLNREAD = T means an existing processed coastline file is read, which is the
                ' opposite of using raw data, so the value is stored negated. Save negates it
                ' again when it writes LBLNREAD.
                RawCoastDataUsed = Not ConvStringToBool(VarVal)
            Case "INOISEREP"    'First number is for water, 2nd number is for land
                ' After FilterList, the array must still hold at least two items, because items 0
                ' and 1 are read directly. CInt rounds a decimal entry to a whole number and
                ' throws on text.
                temp = Split(VarVal, ",")
                FilterList(temp)
                NoisyDataOceanIndex = CInt(temp(0))
                NoisyDataMainIndex = CInt(temp(1))
            Case "ZNOISE"    'First number is for water, 2nd number is for land
                temp = Split(VarVal, ",")
                FilterList(temp)
                ' ZNOISE and TERDEF stay as trimmed text, so a value such as "0." is written back
                ' exactly as read instead of being reformatted.
                MinElevationOcean = Trim(temp(0))
                MinElevationMain = Trim(temp(1))
            Case "ITERREP"  'First number is for water, 2nd number is for land
                temp = Split(VarVal, ",")
                FilterList(temp)
                MissingDataOceanIndex = CInt(temp(0))
                MissingDataMainIndex = CInt(temp(1))
            Case "TERDEF"   'First number is for water, 2nd number is for land
                temp = Split(VarVal, ",")
                FilterList(temp)
                DefElevationOcean = Trim(temp(0))
                DefElevationMain = Trim(temp(1))
            Case "LVOIDFIL"
                InterpolationCarriedOut = ConvStringToBool(Trim(VarVal))
            Case "CELLRADKM"
                InterpolationSearchRadius = Trim(VarVal)
            Case "LCFILES"
                ConvertFileNameToLowerCase = ConvStringToBool(VarVal)
            Case "IMODEL"
                ' Round-tripping through CInt stores a whole-number string, so IMODEL = 6 is kept
                ' as "6".
                OutputFormatIndex = CInt(CStr(VarVal))
            Case "ITHRES"
                DataPercentageThreshold = Trim(VarVal)
            Case "MSHEET"
                MSHEET = CInt(CStr(VarVal))
            Case "PMAP"
                ' PMAP must come before FEAST, FNORTH, RLAT0, RLON0, RLAT1 and RLAT2, because each
                ' of those picks its target member from the current ProjectionType. For example,
                ' with PMAP = LCC, FEAST = 10 goes to LCCFEast. If FEAST came first while
                ' ProjectionType was UTM, no Case would match and the value would be dropped.
                Grid.ProjectionType = Trim(VarVal)
            Case "TMSCALE"
                Grid.TTMTMSCALE = Trim(VarVal)
            Case "FEAST"
                ' Only LCC, LAZA and TTM hold a false easting or northing. For any other
                ' projection the value is dropped without error.
                Select Case Grid.ProjectionType
                    Case "LCC"
                        Grid.LCCFEast = Trim(VarVal)
                    Case "LAZA"
                        Grid.LAZAFEast = Trim(VarVal)
                    Case "TTM"
                        Grid.TTMFEast = Trim(VarVal)
                End Select
            Case "FNORTH"
                Select Case Grid.ProjectionType
                    Case "LCC"
                        Grid.LCCFNorth = Trim(VarVal)
                    Case "LAZA"
                        Grid.LAZAFNorth = Trim(VarVal)
                    Case "TTM"
                        Grid.TTMFNorth = Trim(VarVal)
                End Select
            Case "IUTMZN"
                Grid.UTMZone = Trim(VarVal)
            Case "UTMHEM"
                Grid.Hemisphere = Trim(VarVal)
            Case "RLAT0"
                Select Case Grid.ProjectionType
                    Case "LCC"
                        ' Origin latitudes and longitudes are turned into doubles by the ConvLat
                        ' and ConvLon helpers. Save turns them back with ConvLatDblToString and
                        ' ConvLonDblToString.
                        Grid.LCCRLat0 = ConvLatStringToDbl(VarVal)
                    Case "LAZA"
                        Grid.LAZARLat0 = ConvLatStringToDbl(VarVal)
                    Case "TTM"
                        Grid.TTMRlat0 = ConvLatStringToDbl(VarVal)
                    Case "PS"
                        Grid.PSRlat0 = ConvLatStringToDbl(VarVal)
                    Case "EM"
                        Grid.EMRLat0 = ConvLatStringToDbl(VarVal)
                End Select
            Case "RLON0"
                Select Case Grid.ProjectionType
                    Case "LCC"
                        Grid.LCCRLon0 = ConvLonStringToDbl(VarVal)
                    Case "LAZA"
                        Grid.LAZARLon0 = ConvLonStringToDbl(VarVal)
                    Case "TTM"
                        Grid.TTMRLon0 = ConvLonStringToDbl(VarVal)
                    Case "PS"
                        Grid.PSRLon0 = ConvLonStringToDbl(VarVal)
                    Case "EM"
                        Grid.EMRLon0 = ConvLonStringToDbl(VarVal)
                End Select
            Case "RLAT1"
                Select Case Grid.ProjectionType
                    Case "LCC"
                        Grid.LCCRLat1 = ConvLatStringToDbl(VarVal)
                    Case "PS"
                        Grid.PSRLat1 = ConvLatStringToDbl(VarVal)
                End Select
            ' RLAT2 is stored only for LCC. For PS the value is accepted and dropped, and Save
            ' writes RLAT1 in both places for PS.
            Case "RLAT2"
                Select Case Grid.ProjectionType
                    Case "LCC"
                        Grid.LCCRLat2 = ConvLatStringToDbl(VarVal)
                    Case "PS"
                End Select
            Case "DATUM"
                Grid.DatumCode = Trim(VarVal)
            Case "IGRID"
                If IsNumeric(VarVal) Then
                    ' The numeric check guards the implicit conversion to GridType. Non-numeric
                    ' text returns False, and that ends Read.
                    GridType = VarVal
                Else
                    Return False
                End If
            Case "XREFKM"
                Grid.RefX = Trim(VarVal)
            Case "YREFKM"
                Grid.RefY = Trim(VarVal)
            Case "NX"
                Grid.NX = Trim(VarVal)
            Case "NY"
                Grid.NY = Trim(VarVal)
            Case "DGRIDKM"
                Grid.Resolution = Trim(VarVal)
            Case "NRING"
                If IsNumeric(VarVal) Then
                    ' NRING sizes RingsRadius to hold NRING values, so "NRING = 3" gives slots 0
                    ' to 2. Any earlier radii are discarded.
                    ReDim Grid.RingsRadius(CInt(VarVal) - 1)
                Else
                    Return False
                End If

            Case "NRAYS"
                If IsNumeric(VarVal) Then
                    ' NRAYS sizes RaysAngles the same way and also sets RingsCount to 0.
                    ReDim Grid.RaysAngles(CInt(VarVal) - 1)
                    Grid.RingsCount = 0
                Else
                    Return False
                End If
            Case "IPROC"
                If IsNumeric(VarVal) Then
                    ' The file's method number counts from 1, but ElevationProcess counts from 0,
                    ' and Save adds 1 back. For example, IPROC = 2 is stored as 1 and written as
                    ' 2. This branch also sets RaysCount to 0.
                    Grid.ElevationProcess = CInt(VarVal) - 1
                    Grid.RaysCount = 0
                Else
                    Return False
                End If
            Case "DISKM"
                ' Each DISKM line fills the next ring slot. The file must hold no more DISKM lines
                ' than the NRING size allows, or the index runs past RingsRadius and throws.
                Grid.RingsRadius(Grid.RingsCount) = Trim(VarVal)
                Grid.RingsCount += 1
            Case "ANGDEG"
                ' ANGDEG fills RaysAngles slot by slot in the same way, bounded by the NRAYS size.
                Grid.RaysAngles(Grid.RaysCount) = Trim(VarVal)
                Grid.RaysCount += 1
            ' DWVS and the D-prefixed datum keywords below are matched only so they do not fall
            ' into Case Else. Their values are dropped, and Save writes fixed default text for all
            ' of them.
            Case "DWVS"


                'TERREL use same datum letter as CALMET, so default to CALMET otherwise
            Case "DUSGS90", "DUSGS30", "DARM3", "D3CD", "DDMDF", _
                 "DCDED", "DSRTM1", "DSRTM3", "DGTOPO30", _
                 "DUSGSLA", "DNZGEN", "DGEN", "DGEOTIFF"

            ' Any keyword not listed makes AssignVar return False, and Read then returns False at
            ' once.
            Case Else
                Return False
        End Select
        Return True
    End Function
    ''' <summary>
    ''' Control-file booleans are written as the letters T and F.
    ''' </summary>
    Private Function ConvBool(ByVal b As Boolean) As String
        If b Then
            Return ("T")
        Else
            Return ("F")
        End If
    End Function

    ''' <summary>
    ''' Returns the flag as the text "1" or "0" instead of a letter.
    ''' </summary>
    Private Function ConvBoolToIntValue(ByVal b As Boolean) As String
        If b Then
            Return "1"
        Else
            Return "0"
        End If
    End Function

    ''' <summary>
    ''' Save program's variables into a TERREL control file format
    ''' </summary>
    ''' <param name="filename">Full file name with path.</param>
    ''' <remarks>An invalid file name or Read-only property will cause the write operation to fail</remarks>
    Public Sub Save(ByVal filename As String)
        Dim FileContent As String
        ' Easting and Northing are reused as scratch values for three pairs: false easting and
        ' northing, origin latitude and longitude, and the matching parallels. When a projection
        ' has no Case in one of those blocks, the values from the previous block carry over.
        Dim Easting As Double
        Dim Northing As Double
        Dim i, j As Integer

        FileContent = ""
        Easting = 0.0
        Northing = 0.0
        ' A list read from a CALPUFF file has xyValidFormatFilename set to a separate "_converted"
        ' path, and points typed into the table go to the working directory's xyin_converted.dat
        ' (also when that file is the one just opened). The list is written out as plain
        ' comma-separated text, so that XYINP can point at a file the processor accepts. A user's
        ' own plain text input file is used as it is and is not rewritten.
        If XYElevationsProcessed Then
            ' Not binds tighter than Or, so the test reads (Not a = b) Or (c = d). RecList must
            ' already be filled when LXY is true, or GetUpperBound fails on Nothing. Column 0 is
            ' skipped, so a row (1, 500, 4200, 0, 10) is written as "500, 4200, 0, 10".
            If Not xyValidFormatFilename = xyInputFileName Or xyValidFormatFilename = WorkingDirectory & "\xyin_converted.dat" Then
                Dim TxtLine As String
                For i = 0 To RecList.GetUpperBound(0)
                    TxtLine = ""
                    For j = 1 To RecList.GetUpperBound(1)
                        If j = 1 Then
                            TxtLine = CStr(RecList(i, j))
                        Else
                            TxtLine = TxtLine & ", " & CStr(RecList(i, j))
                        End If
                    Next j
                    AddLineTo(FileContent, TxtLine)
                Next i
                ' A failed point-file write only shows the message. The control file is still
                ' built and written afterwards.
                Try
                    File.WriteAllText(xyValidFormatFilename, FileContent)
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If
        End If
        ' The same buffer is cleared and reused for the control file text.
        FileContent = ""
        ' The wait cursor stays on until the end of the method. It is restored even when the final
        ' write fails, because that error is caught.
        Cursor.Current = Cursors.WaitCursor
        AddLineTo(FileContent, "-------------------------------------------------------------------------------")
        AddLineTo(FileContent, " ")
        AddLineTo(FileContent, "                 TERREL PROCESSOR CONTROL FILE")
        AddLineTo(FileContent, "                 -----------------------------")
        AddLineTo(FileContent, " ")
        AddLineTo(FileContent, "  TERREL accepts terrain surface elevation data from a number of ")
        AddLineTo(FileContent, "  digital data bases and forms grid-cell averages or point-values for")
        AddLineTo(FileContent, "  use in particular dispersion modeling systems.  For the CALPUFF")
        AddLineTo(FileContent, "  system, TERREL produces a gridded terrain file for the MAKEGEO")
        AddLineTo(FileContent, "  processor, and it produces a file of point-values for discrete")
        AddLineTo(FileContent, "  receptors for CALPUFF.  Use TERREL one or more times to build the")
        AddLineTo(FileContent, "  requested file.")
        AddLineTo(FileContent, " ")
        AddLineTo(FileContent, "-------------------------------------------------------------------------------")
        AddLineTo(FileContent, " ")
        AddLineTo(FileContent, "INPUT GROUP: 0 -- Input and Output Files")
        AddLineTo(FileContent, "--------------")
        AddLineTo(FileContent, " ")
        AddLineTo(FileContent, "-------------")
        AddLineTo(FileContent, "Subgroup (0a)")
        AddLineTo(FileContent, "-------------")
        AddLineTo(FileContent, " ")
        AddLineTo(FileContent, "     Number of Terrain Data Files provided in Subgroup 0b")
        AddLineTo(FileContent, " ")
        AddLineTo(FileContent, "     By default, no data files are expected, and running TERREL")
        AddLineTo(FileContent, "     without input data files will allow it to complete its set-up")
        AddLineTo(FileContent, "     procedures, and report the number of data files needed to cover")
        AddLineTo(FileContent, "     the specified modeling domain.  This information can be helpful")
        AddLineTo(FileContent, "     when assembling the data files for an application.")
        AddLineTo(FileContent, " ")
        ' NTDF is written from the array length rather than from FileCount, so it always matches
        ' the number of entry lines the loop below writes.
        AddLineTo(FileContent, "     (NTDF)                     Default: 0      ! NTDF = " & TerrainFileName.Length.ToString() & " !")
        AddLineTo(FileContent, " ")
        AddLineTo(FileContent, " ")
        AddLineTo(FileContent, "     Other Input and Output files:")
        AddLineTo(FileContent, "     -----------------------------")
        AddLineTo(FileContent, " ")
        AddLineTo(FileContent, "     Default Name    Type        File Name")
        AddLineTo(FileContent, "     ------------    ----        ---------")
        AddLineTo(FileContent, "    TERREL.DAT       output    ! OUTFIL = " & DataOutputFile & "      !")
        AddLineTo(FileContent, "    TERREL.LST       output    ! LSTFIL = " & ListOutputFile & "      !")
        AddLineTo(FileContent, "    TERREL.GRD       output    ! PLTFIL = " & GriddedPlotFile & "      !")
        AddLineTo(FileContent, "    RAWECHO.DAT      output    * RAWECHO =       *")
        AddLineTo(FileContent, "    ---------------------------------------------------------")
        AddLineTo(FileContent, "    (Save-files)")
        If PrevTerDatFileUsed Then
            ' PREVFIL gets an active value only when LPREV is set. GetShortFileName returns an
            ' empty string when the file exists neither under WorkingDirectory nor as given.
            AddLineTo(FileContent, "    PREV.SAV         input     ! PREVFIL = " & GetShortFileName(PrevTerDatFile) & "       !")
        Else
            AddLineTo(FileContent, "    PREV.SAV         input     * PREVFIL =                 *")
        End If
        AddLineTo(FileContent, "    TERREL.SAV       output    ! SAVEFIL = " & ContFile & "     !")
        AddLineTo(FileContent, "    ---------------------------------------------------------")
        AddLineTo(FileContent, "    (Discrete (X,Y) Point Files)")
        If XYElevationsProcessed Then
            ' XYINP names xyValidFormatFilename, which is the converted file when a point list was
            ' rewritten, rather than the file the user picked.
            AddLineTo(FileContent, "    XYINP.DAT        input     ! XYINP = " & GetShortFileName(xyValidFormatFilename) & "   !")
            AddLineTo(FileContent, "    XYOUT.DAT        output    ! XYOUT = " & xyOutputFileName & " ! ")
        Else
            AddLineTo(FileContent, "    XYINP.DAT        input     * XYINP =     *")
            AddLineTo(FileContent, "    XYOUT.DAT        output    * XYOUT = *")
        End If
        AddLineTo(FileContent, "    ---------------------------------------------------------")
        AddLineTo(FileContent, "    (Coastline Data)")
        AddLineTo(FileContent, "       USGS Global Self-consistent Hierarchical High-resolution")
        AddLineTo(FileContent, "        Shoreline(Database(GSHHS))")
        ' The GSHHSIN line is active only when coastlines are processed from raw data. Otherwise
        ' it is written starred with no value.
        If RawCoastDataUsed And CoastLineProcessed Then
            AddLineTo(FileContent, "    GSHHS_F.B        input     ! GSHHSIN  = " & GetShortFileName(DataPointFileName) & "   !")
        Else
            AddLineTo(FileContent, "    GSHHS_F.B        input     * GSHHSIN  = *")
        End If
        AddLineTo(FileContent, "       Processed coastline polygons for")
        AddLineTo(FileContent, "        TERREL(Grid(BLN))")
        If CoastLineProcessed Then
            ' With raw data, the COASTBLN file is one the processor will create, so its name is
            ' written as typed. When an existing file is read instead, its short path is used, and
            ' that path must exist to be non-empty.
            If RawCoastDataUsed Then
                AddLineTo(FileContent, "    COAST.BLN        input or  ! COASTBLN = " & BLNFileName & " !")
                AddLineTo(FileContent, "                     output")
            Else
                AddLineTo(FileContent, "    COAST.BLN        input or  ! COASTBLN = " & GetShortFileName(BLNFileName) & " !")
                AddLineTo(FileContent, "                     output")
            End If
        Else
            AddLineTo(FileContent, "    COAST.BLN        input or  * COASTBLN = *")
            AddLineTo(FileContent, "                     output")
        End If
        AddLineTo(FileContent, "     --------------------------------------------------------------------------")
        AddLineTo(FileContent, "     Raw elevation data from the database file(s) can be echoed to an ASCII")
        AddLineTo(FileContent, "     file (defined above as RAWECHO.DAT).  X and Y coordinates are in grid")
        AddLineTo(FileContent, "     units (km), and elevations are unfiltered.")
        AddLineTo(FileContent, "     (LRAWECHO)                 Default: F      ! LRAWECHO = F !")
        AddLineTo(FileContent, " ")
        AddLineTo(FileContent, "     All file names will be converted to lower case if LCFILES = T")
        AddLineTo(FileContent, "     Otherwise, if LCFILES = F, file names will be converted to UPPER CASE")
        AddLineTo(FileContent, "     (LCFILES)                  Default: T      ! LCFILES = " & ConvBool(ConvertFileNameToLowerCase) & " !")
        AddLineTo(FileContent, "        T = lower case")
        AddLineTo(FileContent, "        F = UPPER CASE")
        AddLineTo(FileContent, " ")
        AddLineTo(FileContent, "     NOTE: file/path names can be up to 70 characters in length")
        AddLineTo(FileContent, " ")
        AddLineTo(FileContent, "!END!")
        AddLineTo(FileContent, " ")
        AddLineTo(FileContent, " ")
        AddLineTo(FileContent, "-------------")
        AddLineTo(FileContent, "Subgroup (0b)")
        AddLineTo(FileContent, "-------------")
        AddLineTo(FileContent, " ")
        AddLineTo(FileContent, "     The following NTDF Terrain Data Files are processed.")
        AddLineTo(FileContent, "     Enter NTDF lines identifying the file name for each,")
        AddLineTo(FileContent, "     followed by a group terminator.  The type of data base")
        AddLineTo(FileContent, "     for each file is designated by the assignment name:")
        AddLineTo(FileContent, " ")
        AddLineTo(FileContent, "    (USGS90)   designates USGS 1-deg DEM files (~90m)")
        AddLineTo(FileContent, "    (USGS30)   designates USGS 7.5-min DEM files (typically 30m)")
        AddLineTo(FileContent, "    (ARM3)     designates ARM3 terrain data files(~900m)")
        AddLineTo(FileContent, "    (3CD)      designates 3CD (binary) 1-deg DEM files (~90m)")
        AddLineTo(FileContent, "    (DMDF)     designates Canadian DMDF files (~100m)")
        AddLineTo(FileContent, "    (CDED)     designates Canadian DEM files (3 and 0.75 arcsec)")
        AddLineTo(FileContent, "    (SRTM1)    designates 1-sec Shuttle RADAR Topo Mission files (~30m)")
        AddLineTo(FileContent, "    (SRTM3)    designates 3-sec Shuttle RADAR Topo Mission files (~90m)")
        AddLineTo(FileContent, "    (GTOPO30)  designates GTOPO30 30-sec data (~900m)")
        AddLineTo(FileContent, "    (USGSLA)   designates USGS Lambert Azimuthal data (~1000m)")
        AddLineTo(FileContent, "    (NZGEN)    designates New Zealand Generic data files")
        AddLineTo(FileContent, "    (GEN)      designates Generic data files")
        AddLineTo(FileContent, "    (GEOTIFF)  designates GEOTIFF data files")
        AddLineTo(FileContent, " ")
        For i = 0 To TerrainFileName.GetUpperBound(0)
            ' Entries are numbered from 1 and each closes with its own !END!. For example, slot 0
            ' holding SRTM3 and a.dem gives "1 !SRTM3 = " followed by the short path of a.dem.
            AddLineTo(FileContent, i + 1 & " !" & TerrainFileFormat(i) & " = " & GetShortFileName(TerrainFileName(i)) & " !    !END!")
        Next i
        AddLineTo(FileContent, " ")
        AddLineTo(FileContent, " ")
        AddLineTo(FileContent, "-------------")
        AddLineTo(FileContent, "Subgroup (0c)")
        AddLineTo(FileContent, "-------------")
        AddLineTo(FileContent, "")
        AddLineTo(FileContent, "     Datum-Region")
        AddLineTo(FileContent, "     ------------")
        AddLineTo(FileContent, " ")
        AddLineTo(FileContent, "     The Datum-Region for coordinates in each of the input Terrain Data Files")
        AddLineTo(FileContent, "     may be identified in the header records of the file.  Check the file")
        AddLineTo(FileContent, "     documentation and change these defaults if needed.  The list of Datum-Regions")
        AddLineTo(FileContent, "     with official transformation parameters provided by the National Imagery and")
        AddLineTo(FileContent, "     Mapping Agency (NIMA).")
        AddLineTo(FileContent, "     ")
        AddLineTo(FileContent, "     Datum-region for input Terrain Data File coordinates")
        AddLineTo(FileContent, "     (DUSGS90)       Default: WGS-72  ! DUSGS90  = WGS-72    !")
        AddLineTo(FileContent, "     (DUSGS30)       Default: NAS-C   ! DUSGS30  = NAS-C     !")
        AddLineTo(FileContent, "     (DARM3)         Default: NAS-C   ! DARM3    = NAS-C     !")
        AddLineTo(FileContent, "     (D3CD)          Default: WGS-72  ! D3CD     = WGS-72    !")
        AddLineTo(FileContent, "     (DDMDF)         Default: NAS-C   ! DDMDF    = NAS-C     !")
        AddLineTo(FileContent, "     (DCDED)         Default: WGS-84  ! DCDED    = WGS-84    !")
        AddLineTo(FileContent, "     (DSRTM1)        Default: WGS-96  ! DSRTM1   = WGS-96    !")
        AddLineTo(FileContent, "     (DSRTM3)        Default: WGS-96  ! DSRTM3   = WGS-96    !")
        AddLineTo(FileContent, "     (DGTOPO30)      Default: WGS-84  ! DGTOPO30 = WGS-84    !")
        AddLineTo(FileContent, "     (DUSGSLA)       Default: ESR-S   ! DUSGSLA  = ESR-S     !")
        AddLineTo(FileContent, "     (DNZGEN)        Default: WGS-84  ! DNZGEN   = WGS-84    !")
        AddLineTo(FileContent, "     (DGEN)          Default: WGS-84  ! DGEN     = WGS-84    !")
        AddLineTo(FileContent, "     (DGEOTIFF)      Default: WGS-84  ! DGEOTIFF = WGS-84    !")
        AddLineTo(FileContent, "     ")
        AddLineTo(FileContent, "     Datum-region for input GSHHS Coastal Data File coordinates")
        AddLineTo(FileContent, "     (DWVS)          Default: WGS-84  ! DWVS     = WGS-84 !")
        AddLineTo(FileContent, " ")
        AddLineTo(FileContent, "!END!")
        AddLineTo(FileContent, " ")
        AddLineTo(FileContent, "--------------------------------------------------------------------------------")
        AddLineTo(FileContent, "     ")
        AddLineTo(FileContent, "INPUT GROUP: 1 -- Processing Options")
        AddLineTo(FileContent, "--------------")
        AddLineTo(FileContent, " ")
        AddLineTo(FileContent, "   Intermediate data for the terrain grid are saved in a binary")
        AddLineTo(FileContent, "   file for subsequent applications of TERREL.  When TERREL is")
        AddLineTo(FileContent, "   applied more than once (with different terrain data files), the")
        AddLineTo(FileContent, "   save file must be used to pass previous results along.")
        AddLineTo(FileContent, "   ")
        AddLineTo(FileContent, "   Previous SAVE file used to start this run?")
        AddLineTo(FileContent, "   (LPREV)                    Default: F      ! LPREV = " & ConvBool(PrevTerDatFileUsed) & " !")
        AddLineTo(FileContent, "   T = PREV.SAV file is used")
        AddLineTo(FileContent, "   F = PREV.SAV file is NOT used")
        AddLineTo(FileContent, "   ")
        AddLineTo(FileContent, "   ")
        AddLineTo(FileContent, "   TERREL constructs gridded terrain elevations (m MSL), and may also")
        AddLineTo(FileContent, "   estimate the terrain elevation at discrete points by selecting the")
        AddLineTo(FileContent, "   peak elevation within a prescribed distance (km) from each point.")
        AddLineTo(FileContent, "   When processing discrete points, the XYINP.DAT provides the grid")
        AddLineTo(FileContent, "   coordinates (km) of each point, and may also include a height above")
        AddLineTo(FileContent, "   ground (m) for each point (e.g. for elevated receptors).  The")
        AddLineTo(FileContent, "   structure of the XYINP.DAT file is a free-format text file with")
        AddLineTo(FileContent, "   either 2 columns (X,Y) or 4 columns (X,Y,Elevation,Height).  When")
        AddLineTo(FileContent, "   the 4-column form is used, data in the 3rd column are replaced")
        AddLineTo(FileContent, "   with the elevations obtained from the terrain data base files.")
        AddLineTo(FileContent, "   ")
        AddLineTo(FileContent, "   ")
        AddLineTo(FileContent, "   Report elevations for discrete (X,Y) points?")
        AddLineTo(FileContent, "     (LXY)                      Default: F      ! LXY = " & ConvBool(XYElevationsProcessed) & " !")
        AddLineTo(FileContent, "     T = Yes (XYINP.DAT and XYOUT.DAT files are used)")
        AddLineTo(FileContent, "     F = No  (XYINP.DAT and XYOUT.DAT files are NOT used)")
        AddLineTo(FileContent, "   ")
        AddLineTo(FileContent, "   Interpolate elevations for discrete points?")
        AddLineTo(FileContent, "   (Used only if LXY=T)")
        ' ElevMethod 1 means interpolation, written as LINTXY = T.
        If ElevMethod = 1 Then
            AddLineTo(FileContent, "   (LINTXY)                   Default: F      ! LINTXY = T !")
        Else
            AddLineTo(FileContent, "   (LINTXY)                   Default: F      ! LINTXY = F !")
        End If
        AddLineTo(FileContent, "   T = Yes (elevations will be interpolated)")
        AddLineTo(FileContent, "   F = No  (elevations will be terrain peaks)")
        AddLineTo(FileContent, "   ")
        AddLineTo(FileContent, "   Number of data columns in XYINP.DAT file")
        AddLineTo(FileContent, "   (Used only if LXY=T)")
        AddLineTo(FileContent, "   (NXYCOL)                   Default: 4      ! NXYCOL = " & xyValidColCount & "! ")
        AddLineTo(FileContent, "   ")
        AddLineTo(FileContent, "   Search radius (km) about each (X,Y) for locating terrain peak")
        AddLineTo(FileContent, "   or for carrying out interpolation")
        AddLineTo(FileContent, "   (Used only if LXY=T)")
        AddLineTo(FileContent, "   (XYRADKM)                  No Default      ! XYRADKM = " & ElevMethodVal & " !")
        AddLineTo(FileContent, "   ")
        AddLineTo(FileContent, "   ")
        AddLineTo(FileContent, "   Some terrain data sets contain void areas where the data are")
        AddLineTo(FileContent, "   missing.  Others may contain areas where data are inaccurate (noisy).")
        AddLineTo(FileContent, "   Both situations occur mostly over oceans or large lakes, but for SRTM")
        AddLineTo(FileContent, "   data it can also occur over land due to the data set still evolving. ")
        AddLineTo(FileContent, "   These void (missing) or noisy input data can be replaced in several ")
        AddLineTo(FileContent, "   ways.")
        AddLineTo(FileContent, "   ")
        AddLineTo(FileContent, "   Noisy Data ---")
        AddLineTo(FileContent, "   Noise affects SRTM data for oceans and lakes and the adjacent shores,")
        AddLineTo(FileContent, "   due to the scattering effects of water on radar measurements.")
        AddLineTo(FileContent, "   The most obvious occurence of noise is negative elevations for water")
        AddLineTo(FileContent, "   and adjacent land points.  This can be filtered with the specification")
        AddLineTo(FileContent, "   of a minimum acceptable elevation by water/land type.  Extracted")
        AddLineTo(FileContent, "   elevations that are greater than this minimum are retained, while those ")
        AddLineTo(FileContent, "   lower than this minimum value can be re-defined as missing for")
        AddLineTo(FileContent, "   subsequent treatment by the missing values processing, or can be")
        AddLineTo(FileContent, "   replaced with either the minimum value or with another default value")
        AddLineTo(FileContent, "   defined for treatment of void (missing) data.  The minimum values must")
        AddLineTo(FileContent, "   be chosen judiciously for the region being treated since some regions")
        AddLineTo(FileContent, "   have valid elevations below MSL.")
        AddLineTo(FileContent, "   ")
        AddLineTo(FileContent, "   Missing data ---")
        AddLineTo(FileContent, "   Cells with missing elevations can be interpolated from surrounding")
        AddLineTo(FileContent, "   cells with valid values, and a maximum search radius is defined.")
        AddLineTo(FileContent, "   Also, if coastline processing has been used, default elevations for ")
        AddLineTo(FileContent, "   each water/land type can be defined and used in place of voids.  ")
        AddLineTo(FileContent, "   This replacement can be carried out as the final step before output ")
        AddLineTo(FileContent, "   on a cell-by-cell and receptor-by-receptor basis, or can be carried ")
        AddLineTo(FileContent, "   out for values extracted from the terrain files as missing.  This ")
        AddLineTo(FileContent, "   latter option is best used only for oceans and lakes.  For oceans ")
        AddLineTo(FileContent, "   and lakes it is also possible to not use extracted elevations but ")
        AddLineTo(FileContent, "   only use the default.")
        AddLineTo(FileContent, "   ")
        AddLineTo(FileContent, "   Coastline data are used to define coarse water/land type by")
        AddLineTo(FileContent, "   point or cell, for several of the options available for treating")
        AddLineTo(FileContent, "   missing or noisy data.  Coarse water/land type definitions currently")
        AddLineTo(FileContent, "   available in TERREL are:")
        AddLineTo(FileContent, "   1 = ocean")
        AddLineTo(FileContent, "   2 = mainland and marine islands")
        AddLineTo(FileContent, "   ")
        AddLineTo(FileContent, "   Coastline data are accepted in the form of either the USGS Global")
        AddLineTo(FileContent, "   Self-consistent Hierarchical High-resolution Shoreline (GSHHS) Database")
        AddLineTo(FileContent, "   file, or a BLN file produced in a previous application for the modeling")
        AddLineTo(FileContent, "   domain (it must have correct grid limits and polygon headers).  The")
        AddLineTo(FileContent, "   processed coastline (BLN) file for the domain is automatically created")
        AddLineTo(FileContent, "   when the GSHHS database is input.  No BLN is created when an existing")
        AddLineTo(FileContent, "   BLN file is input.")
        AddLineTo(FileContent, "   ")
        AddLineTo(FileContent, "   Process coastline data?")
        AddLineTo(FileContent, "   (LCOAST)                   Default: F      ! LCOAST = " & ConvBool(CoastLineProcessed) & " !")
        AddLineTo(FileContent, "   T = Process coastline data")
        AddLineTo(FileContent, "   F = Do not process coastline data")
        AddLineTo(FileContent, "   ")
        AddLineTo(FileContent, "   Read pre-processed coastline data (existing BLN file)?")
        ' RawCoastDataUsed is stored as the negation of LBLNREAD, so it is negated again here.
        AddLineTo(FileContent, "   (LBLNREAD)                 Default: F      ! LBLNREAD = " & ConvBool(Not RawCoastDataUsed) & "  !")
        AddLineTo(FileContent, "   T = Use pre-processed coastline data")
        AddLineTo(FileContent, "   F = Process raw coastline data")
        AddLineTo(FileContent, "   ")
        AddLineTo(FileContent, "   Noisy Data Replacement Options")
        AddLineTo(FileContent, "   ------------------------------")
        AddLineTo(FileContent, "   ")
        AddLineTo(FileContent, "   --Filtering with minimum elevations by water/land type (2 values)")
        AddLineTo(FileContent, "   (INOISEREP)                Default: 0,0")
        AddLineTo(FileContent, "   0 = Do not check for noise")
        AddLineTo(FileContent, "   1 = Set values lower than minimum to missing")
        AddLineTo(FileContent, "   2 = Replace values lower than minimum with minimum value")
        AddLineTo(FileContent, "   3 = Replace values lower than minimum with default value")
        AddLineTo(FileContent, "   (set in TERDEF below)")
        AddLineTo(FileContent, "   ")
        AddLineTo(FileContent, "   Minimum terrain elevations (m) for noise detection (2 values)")
        AddLineTo(FileContent, "   (ZNOISE)                   Default: 0.,1.")
        AddLineTo(FileContent, "   ")
        AddLineTo(FileContent, "                     |      |mainland |")
        AddLineTo(FileContent, "                     |      |& marine |")
        AddLineTo(FileContent, "                     |ocean |islands  |")
        AddLineTo(FileContent, "                     ------ --------- -")
        ' The ocean value is written first and the land value second, matching the order AssignVar
        ' splits them in.
        AddLineTo(FileContent, "   ! INOISEREP =   " & NoisyDataOceanIndex & "," & NoisyDataMainIndex & "   !")
        AddLineTo(FileContent, "   !    ZNOISE = " & MinElevationOcean & "," & MinElevationMain & "   !")
        AddLineTo(FileContent, " ")
        AddLineTo(FileContent, "  Missing Data Replacement Options")
        AddLineTo(FileContent, "  --------------------------------")
        AddLineTo(FileContent, "  ")
        AddLineTo(FileContent, "  --Application of default elevations by water/land type (2 values)")
        AddLineTo(FileContent, "  (ITERREP)                  Default: 3,0")
        AddLineTo(FileContent, "  0 = Do not replace voids")
        AddLineTo(FileContent, "  1 = Replace voids on output only")
        AddLineTo(FileContent, "  2 = Replace void point values on extraction and voids on output")
        AddLineTo(FileContent, "  3 = Always replace all values for this water type with default")
        AddLineTo(FileContent, "  (only valid for oceans and lakes)")
        AddLineTo(FileContent, " ")
        AddLineTo(FileContent, "  Default terrain elevations (m) (2 values)")
        AddLineTo(FileContent, "  (TERDEF)                   Default: 0.,0.")
        AddLineTo(FileContent, " ")
        AddLineTo(FileContent, "                  |      |mainland |")
        AddLineTo(FileContent, "                  |      |& marine |")
        AddLineTo(FileContent, "                  |ocean |islands  |")
        AddLineTo(FileContent, "                   ------ --------- -")
        ' ITERREP is written with ", " and TERDEF with a bare comma. AssignVar trims each item
        ' after splitting, so both forms read back the same.
        AddLineTo(FileContent, "       ! ITERREP =  " & MissingDataOceanIndex & ", " & MissingDataMainIndex & " !")
        AddLineTo(FileContent, "       !  TERDEF =  " & DefElevationOcean & "," & DefElevationMain & " !")
        AddLineTo(FileContent, " ")
        AddLineTo(FileContent, " ")
        AddLineTo(FileContent, "  --Carry out interpolation to fill void cells?")
        AddLineTo(FileContent, "    (LVOIDFILL)                Default: F      ! LVOIDFIL = " & ConvBool(InterpolationCarriedOut) & " !")
        AddLineTo(FileContent, "      T = Try interpolation to fill void cells")
        AddLineTo(FileContent, "      F = Do not try interpolation to fill void cells")
        AddLineTo(FileContent, " ")
        AddLineTo(FileContent, "  --Search radius (km) around grid cells for interpolation to fill")
        AddLineTo(FileContent, "  voids   (Should be several times larger than DGRIDKM)")
        AddLineTo(FileContent, "  (Used only if LVOIDFIL=T)")
        AddLineTo(FileContent, "  (CELLRADKM)                No Default       ! CELLRADKM = " & InterpolationSearchRadius & " !")
        AddLineTo(FileContent, " ")
        AddLineTo(FileContent, " ")
        AddLineTo(FileContent, "  Terrain data may be prepared for one of several models, and the")
        AddLineTo(FileContent, "  structure of the output data file varies accordingly.")
        AddLineTo(FileContent, " ")
        AddLineTo(FileContent, "  Structure of output TERREL.DAT file")
        AddLineTo(FileContent, "  (IMODEL)                   Default: 1      ! IMODEL = " & OutputFormatIndex & " !")
        AddLineTo(FileContent, "     1 = CALMET        (grid-cell-average elevations)")
        AddLineTo(FileContent, "     2 = MESOPAC       (grid-cell-average elevations)")
        AddLineTo(FileContent, "     3 = ISC POLAR     (grid-cell-peak elevations)")
        AddLineTo(FileContent, "     4 = ISC CARTESIAN (grid-cell-peak elevations)")
        AddLineTo(FileContent, "     5 = NUATMOS       (grid-cell-average elevations)")
        AddLineTo(FileContent, "     6 = Generic       (grid-cell-average elevations)")
        AddLineTo(FileContent, "      ")
        AddLineTo(FileContent, "  Warnings are posted to the list file if grid cells contain fewer")
        AddLineTo(FileContent, "  data points than ITHRES(%) of the mean for all cells.  Such a")
        AddLineTo(FileContent, "  warning may indicate that insufficient data coverage is provided by")
        AddLineTo(FileContent, "  the terrain data files that are processed.")
        AddLineTo(FileContent, "  ")
        AddLineTo(FileContent, "  Threshold (%) of the average number of data points in a cell")
        AddLineTo(FileContent, "  (ITHRES)                   Default: 75     ! ITHRES = " & DataPercentageThreshold & " !")
        AddLineTo(FileContent, "  ")
        AddLineTo(FileContent, "  Several data file types contain elevation data that are stored at a fixed")
        AddLineTo(FileContent, "  interval of latitude and longitude in fractional degrees.  Prior to")
        AddLineTo(FileContent, "  TERREL v3.69 the method employed to map the (latitude,longitude) locations")
        AddLineTo(FileContent, "  to the output grid coordinates (x,y) transformed the coordinates at the")
        AddLineTo(FileContent, "  4 corners of a data-sheet (e.g., a 1-degree square), and then interpolated")
        AddLineTo(FileContent, "  the interior points between these.  The method introduced in TERREL v3.69")
        AddLineTo(FileContent, "  transforms the location of each individual data point read from the file.")
        AddLineTo(FileContent, "  Either method may be selected using MSHEET.  Datasets affected include:")
        AddLineTo(FileContent, "     USGS90     USGS 1-deg DEM files (~90m)")
        AddLineTo(FileContent, "     ARM3       ARM3 terrain data files(~900m)")
        AddLineTo(FileContent, "     3CD        3CD (binary) 1-deg DEM files (~90m)")
        AddLineTo(FileContent, "     CDED       Canadian DEM files (3 and 0.75 arcsec)")
        AddLineTo(FileContent, "     SRTM1      1-sec Shuttle RADAR Topo Mission files (~30m)")
        AddLineTo(FileContent, "     SRTM3      3-sec Shuttle RADAR Topo Mission files (~90m)")
        AddLineTo(FileContent, "     GTOPO30    GTOPO30 30-sec data (~900m)")
        AddLineTo(FileContent, "")
        ' MSHEET comes from the shared variable that Initialise sets to 1 and Read resets to 0
        ' before parsing.
        AddLineTo(FileContent, "    (MSHEET)                   No Default      ! MSHEET = " & MSHEET & " !")
        AddLineTo(FileContent, "       0 = Transform 4 corners of data sheet and interpolate")
        AddLineTo(FileContent, "           --- Method used prior to TERREL v3.69")
        AddLineTo(FileContent, "       1 = Transform each data point in sheet from (latitude,longitude) to (x,y)")
        AddLineTo(FileContent, "           --- Preferred (more accurate) method")
        AddLineTo(FileContent, "")
        AddLineTo(FileContent, "!END!")
        AddLineTo(FileContent, "  ")
        AddLineTo(FileContent, "  --------------------------------------------------------------------------------")
        AddLineTo(FileContent, "  ")
        AddLineTo(FileContent, "INPUT GROUP: 2 -- Map Projection and Grid Information for Output")
        AddLineTo(FileContent, "--------------")
        AddLineTo(FileContent, "  ")
        AddLineTo(FileContent, "     Projection")
        AddLineTo(FileContent, "     ----------")
        AddLineTo(FileContent, "     ")
        AddLineTo(FileContent, "     Map projection for all X,Y (km)")
        AddLineTo(FileContent, "     (PMAP)                     Default: UTM    ! PMAP = " & Grid.ProjectionType & "  !")
        AddLineTo(FileContent, "     ")
        AddLineTo(FileContent, "         UTM :  Universal Transverse Mercator")
        AddLineTo(FileContent, "         TTM :  Tangential Transverse Mercator")
        AddLineTo(FileContent, "         LCC :  Lambert Conformal Conic")
        AddLineTo(FileContent, "         PS:     Polar(Stereographic)")
        AddLineTo(FileContent, "         EM:     Equatorial(Mercator)")
        AddLineTo(FileContent, "         LAZA:  Lambert Azimuthal Equal Area")
        AddLineTo(FileContent, " ")
        AddLineTo(FileContent, "         False Easting and Northing (km) at the projection origin")
        AddLineTo(FileContent, "         (Used only if PMAP= TTM, LCC, or LAZA)")
        ' PMAP values without a false origin, such as UTM, PS and EM, keep 0.0 for FEAST and
        ' FNORTH.
        Select Case Grid.ProjectionType
            Case "TTM"
                Easting = Grid.TTMFEast
                Northing = Grid.TTMFNorth
            Case "LCC"
                Easting = Grid.LCCFEast
                Northing = Grid.LCCFNorth
            Case "LAZA"
                Easting = Grid.LAZAFEast
                Northing = Grid.LAZAFNorth
        End Select
        AddLineTo(FileContent, "         (FEAST)                    Default=0.0     ! FEAST  = " & Easting & " !")
        AddLineTo(FileContent, "         (FNORTH)                   Default=0.0     ! FNORTH = " & Northing & " !")
        AddLineTo(FileContent, "         (TMSCALE)                  Default=1.0     ! TMSCALE = " & Grid.TTMTMSCALE & " !")
        AddLineTo(FileContent, " ")
        AddLineTo(FileContent, "         UTM zone (1 to 60)")
        AddLineTo(FileContent, "                 (Used only if PMAP=UTM)")
        AddLineTo(FileContent, "             (IUTMZN)                   No Default      ! IUTMZN = " & Grid.UTMZone & " !")
        AddLineTo(FileContent, "  ")
        AddLineTo(FileContent, "         Hemisphere for UTM projection?")
        AddLineTo(FileContent, "         (Used only if PMAP=UTM)")
        AddLineTo(FileContent, "         (UTMHEM)                   Default: N      ! UTMHEM = " & Grid.Hemisphere & " !")
        AddLineTo(FileContent, "             N   :  Northern hemisphere projection")
        AddLineTo(FileContent, "             S   :  Southern hemisphere projection")
        AddLineTo(FileContent, "         ")
        AddLineTo(FileContent, "         Latitude and Longitude (decimal degrees) of projection origin")
        AddLineTo(FileContent, "         (Used only if PMAP= TTM, LCC, PS, EM, or LAZA)")
        ' In this block Easting holds the origin latitude and Northing the origin longitude. For
        ' UTM neither changes, so the 0.0 values from the block above are written.
        Select Case Grid.ProjectionType
            Case "TTM"
                Easting = Grid.TTMRlat0
                Northing = Grid.TTMRLon0
            Case "LCC"
                Easting = Grid.LCCRLat0
                Northing = Grid.LCCRLon0
            Case "PS"
                Easting = Grid.PSRlat0
                Northing = Grid.PSRLon0
            Case "EM"
                Easting = Grid.EMRLat0
                Northing = Grid.EMRLon0
            Case "LAZA"
                Easting = Grid.LAZARLat0
                Northing = Grid.LAZARLon0
        End Select
        AddLineTo(FileContent, "         (RLAT0)                    No Default      ! RLAT0 = " & ConvLatDblToString(Easting) & " !")
        AddLineTo(FileContent, "         (RLON0)                    No Default      ! RLON0 = " & ConvLonDblToString(Northing) & "  !")
        AddLineTo(FileContent, "         ")
        AddLineTo(FileContent, "         TTM :  RLON0 identifies central (true N/S) meridian of projection")
        AddLineTo(FileContent, "         RLAT0 selected for convenience")
        AddLineTo(FileContent, "         LCC :  RLON0 identifies central (true N/S) meridian of projection")
        AddLineTo(FileContent, "         RLAT0 selected for convenience")
        AddLineTo(FileContent, "         PS  :  RLON0 identifies central (grid N/S) meridian of projection")
        AddLineTo(FileContent, "         RLAT0 selected for convenience")
        AddLineTo(FileContent, "         EM  :  RLON0 identifies central meridian of projection")
        AddLineTo(FileContent, "         RLAT0 is REPLACED by 0.0N (Equator)")
        AddLineTo(FileContent, "         LAZA:  RLON0 identifies longitude of tangent-point of mapping plane")
        AddLineTo(FileContent, "         RLAT0 identifies latitude of tangent-point of mapping plane")
        AddLineTo(FileContent, "         ")
        AddLineTo(FileContent, "         ")
        AddLineTo(FileContent, "         Matching parallel(s) of latitude (decimal degrees) for projection")
        AddLineTo(FileContent, "         (Used only if PMAP= LCC or PS)")
        ' For PS, the one matching parallel fills both values, so RLAT1 and RLAT2 are written the
        ' same.
        Select Case Grid.ProjectionType
            Case "LCC"
                Easting = Grid.LCCRLat1
                Northing = Grid.LCCRLat2
            Case "PS"
                Easting = Grid.PSRLat1
                Northing = Grid.PSRLat1
        End Select
        AddLineTo(FileContent, "         (RLAT1)                    No Default      ! RLAT1 = " & ConvLatDblToString(Easting) & " !")
        AddLineTo(FileContent, "         (RLAT2)                    No Default      ! RLAT2 = " & ConvLatDblToString(Northing) & " !")
        AddLineTo(FileContent, "         LCC :  Projection cone slices through Earth's surface at RLAT1 and RLAT2")
        AddLineTo(FileContent, "         PS  :  Projection plane slices through Earth at RLAT1")
        AddLineTo(FileContent, "         (RLAT2 is not used)")
        AddLineTo(FileContent, "         ")
        AddLineTo(FileContent, "         ----------")
        AddLineTo(FileContent, "         Note:  Latitudes and longitudes should be positive, and include a")
        AddLineTo(FileContent, "                letter N,S,E, or W indicating north or south latitude, and")
        AddLineTo(FileContent, "                east or west longitude.  For example,")
        AddLineTo(FileContent, "                35.9  N Latitude  =  35.9N")
        AddLineTo(FileContent, "                118.7 E Longitude = 118.7E")
        AddLineTo(FileContent, "         ")
        AddLineTo(FileContent, "         ")
        AddLineTo(FileContent, "         Datum-Region")
        AddLineTo(FileContent, "         ------------")
        AddLineTo(FileContent, "         ")
        AddLineTo(FileContent, "         The Datum-Region for the output coordinates is identified by a character")
        AddLineTo(FileContent, "         string.  Many mapping products currently available use the model of the")
        AddLineTo(FileContent, "         Earth known as the World Geodetic System 1984 (WGS-84).  Other local")
        AddLineTo(FileContent, "         models may be in use, and their selection in TERREL will make its output")
        AddLineTo(FileContent, "         consistent with local mapping products.  The list of Datum-Regions with")
        AddLineTo(FileContent, "         official transformation parameters is provided by the National Imagery")
        AddLineTo(FileContent, "         and Mapping Agency (NIMA).")
        AddLineTo(FileContent, "         ")
        AddLineTo(FileContent, "         Datum-region for output coordinates")
        AddLineTo(FileContent, "         (DATUM)                    Default: WGS-84    ! DATUM = " & Grid.DatumCode & "  !")
        AddLineTo(FileContent, "         ")
        AddLineTo(FileContent, "         ")
        AddLineTo(FileContent, "         Grid")
        AddLineTo(FileContent, "         ----")
        AddLineTo(FileContent, "         ")
        AddLineTo(FileContent, "         Grid Type")
        AddLineTo(FileContent, "         (IGRID)                    Default: 1      ! IGRID = " & GridType & " !")
        AddLineTo(FileContent, "            1 = Cartesian, with reference point at Lower Left CORNER")
        AddLineTo(FileContent, "                of cell (1,1)    --- CALMET Convention ---")
        AddLineTo(FileContent, "            2 = Cartesian, with reference point at CENTER of cell (1,1)")
        AddLineTo(FileContent, "            3 = Polar, with reference point at center of rings")
        AddLineTo(FileContent, "         ----------")
        AddLineTo(FileContent, "         Note: cell (1,1) is at the SW corner of the grid")
        AddLineTo(FileContent, "         ")
        AddLineTo(FileContent, "         Reference point coordinates X,Y (km) for grid")
        AddLineTo(FileContent, "         where(X Is Easting, Y Is Northing)")
        AddLineTo(FileContent, "         (XREFKM)                   No Default      ! XREFKM = " & Grid.RefX & "  !")
        AddLineTo(FileContent, "         (YREFKM)                   No Default      ! YREFKM = " & Grid.RefY & " !")
        AddLineTo(FileContent, "         ")
        AddLineTo(FileContent, "         Cartesian grid definition")
        AddLineTo(FileContent, "         (Used only if IGRID=1,2)")
        AddLineTo(FileContent, "         No. X grid cells (NX)      No default      ! NX = " & Grid.NX & " !")
        AddLineTo(FileContent, "         No. Y grid cells (NY)      No default      ! NY = " & Grid.NY & "  !")
        AddLineTo(FileContent, "         Grid Spacing (km)(DGRIDKM) No default      ! DGRIDKM = " & Grid.Resolution & " !")
        AddLineTo(FileContent, "         ")
        AddLineTo(FileContent, "         Polar grid definition -- enter ring distances and ray angles")
        AddLineTo(FileContent, "                   in Input Group 3")
        AddLineTo(FileContent, "         (Used only if IGRID=3)")
        ' NRING and NRAYS are written from the counts of DISKM and ANGDEG values read, not from
        ' the array sizes, so they match the number of lines the two loops below write.
        AddLineTo(FileContent, "         No. of rings (NRING)       No default      ! NRING =  " & Grid.RingsCount & "   !")
        AddLineTo(FileContent, "         No. of radials (NRAYS)     No default      ! NRAYS =  " & Grid.RaysCount & "  !")
        AddLineTo(FileContent, "         ")
        AddLineTo(FileContent, "         Elevation processing method for polar grid")
        AddLineTo(FileContent, "         (Used only if IGRID=3)")
        ' ElevationProcess is 0-based in memory, so 1 is added to give back the file's numbering.
        AddLineTo(FileContent, "         (IPROC)                    Default: 2      ! IPROC = " & Grid.ElevationProcess + 1 & " !")
        AddLineTo(FileContent, "            1 = NORMAL: terrain data for point at the intersection of ring")
        AddLineTo(FileContent, "                        and ray is extracted from the region bounded by")
        AddLineTo(FileContent, "                        rings and radials halfway to the adjacent rings and")
        AddLineTo(FileContent, "                        radials")
        AddLineTo(FileContent, "            2 = SCREEN: terrain data for point at the intersection of ring")
        AddLineTo(FileContent, "                        and ray is extracted from the region bounded by the")
        AddLineTo(FileContent, "                        current ring and the next larger ring, and radials")
        AddLineTo(FileContent, "                        halfway to the adjacent radials")
        AddLineTo(FileContent, "         ")
        AddLineTo(FileContent, "!END!")
        AddLineTo(FileContent, "         ")
        AddLineTo(FileContent, " --------------------------------------------------------------------------------")
        AddLineTo(FileContent, "         ")
        AddLineTo(FileContent, "INPUT GROUP: 3 -- Polar Grid Ring Distances (km) and Ray Angles (deg)")
        AddLineTo(FileContent, "--------------")
        AddLineTo(FileContent, "         ")
        AddLineTo(FileContent, "     Enter NRING lines identifying the radius (DISKM) of each ring in")
        AddLineTo(FileContent, "     the polar grid, using a group terminator on each line.")
        AddLineTo(FileContent, "     (Enter only if IGRID=3)")
        ' Writes one DISKM line per stored ring radius, in the order the values were read.
        For i = 0 To Grid.RingsCount - 1
            AddLineTo(FileContent, "             !DISKM =  " & Grid.RingsRadius(i) & "  !  !END!")
        Next i
        AddLineTo(FileContent, "  ")
        AddLineTo(FileContent, "               Enter NRAYS lines identifying the angle (ANGDEG) from North of")
        AddLineTo(FileContent, "               each radial in the polar grid, using a group terminator on each line.")
        AddLineTo(FileContent, "               (Enter only if IGRID=3)")
        For i = 0 To Grid.RaysCount - 1
            AddLineTo(FileContent, "             !ANGDEG = " & Grid.RaysAngles(i) & "  !  !END*!")
        Next i
        AddLineTo(FileContent, " ")
        AddLineTo(FileContent, "--------------------------------------------------------------------------------")
        AddLineTo(FileContent, "NIMA Datum-Regions  (Documentation Section)")
        AddLineTo(FileContent, "--------------------------------------------------------------------------------")
        AddLineTo(FileContent, "WGS-84    WGS-84 Reference Ellipsoid and Geoid, Global coverage (WGS84)")
        AddLineTo(FileContent, "NAS-C     NORTH AMERICAN 1927 Clarke 1866 Spheroid, MEAN FOR CONUS (NAD27)")
        AddLineTo(FileContent, "NAR-C     NORTH AMERICAN 1983 GRS 80 Spheroid, MEAN FOR CONUS (NAD83)")
        AddLineTo(FileContent, "NWS-84    NWS 6370KM Radius, Sphere")
        AddLineTo(FileContent, "ESR-S     ESRI REFERENCE 6371KM Radius, Sphere")
        AddLineTo(FileContent, " ")

        Try
            ' Write errors such as a read-only file or a bad path show a message and are otherwise
            ' swallowed.
            File.WriteAllText(filename, FileContent)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Loads discrete points into RecList from either of two layouts and sets xyValidFormatFilename
    ''' to match. It returns True only when RecList was filled. Any exception, including one thrown
    ''' by ReadCALPUFFInputFile, is shown in a message box and gives False.
    ''' </summary>
    Public Function ReadXYInputFile(ByVal FileName As String) As Boolean
        Dim FileContent As String
        Dim Lines As String()
        Dim LineData As String()
        Dim retStat As Boolean
        ' The separators are tried in this order: comma, space, then tab.
        Dim TempSeparators(2) As String
        Dim j As Long
        Dim i As Integer
        Dim k As Integer
        Dim FieldCount As Long
        Dim ValList(,) As Double
        Dim NewRowAdded As Boolean
        Dim IsNumLine As Boolean

        j = 0
        TempSeparators(0) = ","
        TempSeparators(1) = " "
        TempSeparators(2) = vbTab
        Try
            retStat = False
            FileContent = File.ReadAllText(FileName)
            If FileContent.Contains("CALPUFF") And FileContent.Contains("NREC") Then
                ' A file containing both marker strings is read as a receptor list and will be
                ' rewritten beside the original. For example, C:\run\rec.inp gives
                ' C:\run\rec_converted.inp.
                xyValidFormatFilename = System.IO.Path.GetDirectoryName(FileName) & "\" & System.IO.Path.GetFileNameWithoutExtension(FileName) & "_converted" & System.IO.Path.GetExtension(FileName)
                retStat = ReadCALPUFFInputFile(FileName)
            Else 'Try to read other type of file
                FileContent = FileContent.Replace(vbLf, "")
                Lines = FileContent.Split(vbCr)
                ' A plain list is used in place, so Save sees the same name as xyInputFileName and
                ' does not rewrite it (unless it is the working directory's xyin_converted.dat).
                xyValidFormatFilename = FileName
                ' Each separator scans the whole file, and the first one that produces at least
                ' one all-numeric row is kept. For example, "10.5 20.0" splits into one item on a
                ' comma and is skipped, then into two items on a space and becomes a row.
                For i = 0 To TempSeparators.GetUpperBound(0) 'Repeat over all separators possible to check if it can be used correctly
                    ' ReDim Preserve can only grow the last dimension of an array, so points are
                    ' added along the second index and the 5 value columns stay fixed. This is why
                    ' RecList is built later by swapping the indices.
                    ReDim ValList(4, 0)  '5 cols x 1 row
                    j = -1
                    NewRowAdded = False
                    For FieldCount = 0 To Lines.GetUpperBound(0)
                        LineData = Lines(FieldCount).Split(TempSeparators(i))
                        RemoveSingleSeparatorFromList(LineData, TempSeparators(i))
                        ' Lines with fewer than two items, such as blank lines or a single word,
                        ' are skipped without ending the scan.
                        If LineData.Length >= 2 Then
                            IsNumLine = True
                            j += 1
                            ReDim Preserve ValList(4, j)
                            ' A line with more than five items indexes past ValList's first
                            ' dimension. The exception ends the method through the Catch below and
                            ' gives False.
                            For k = 0 To LineData.GetUpperBound(0)
                                If IsNumeric(LineData(k)) Then
                                    ValList(k, j) = Trim(LineData(k))
                                Else
                                    ' A non-numeric item, such as a header like "X Y", drops the
                                    ' row being built. j is stepped back so the next numeric line
                                    ' reuses that slot.
                                    IsNumLine = False
                                    If j > 0 Then ReDim Preserve ValList(4, j - 1)
                                    j -= 1
                                    Exit For
                                End If
                            Next k
                            If IsNumLine Then NewRowAdded = True
                        Else
                            IsNumLine = False
                        End If
                    Next FieldCount
                    'If there are at least one valid value added then it should be enough indicate we talk with the correct separator and format
                    If NewRowAdded Then
                        Exit For
                    End If
                Next i
                If Not NewRowAdded Then
                    MessageBox.Show("Unable to read data from file, please check file format", AppName, MessageBoxButtons.OK)
                Else 'Processing the Content!
                    ' Row r of RecList gets r + 1 in column 0, and columns 1 to 4 take the first
                    ' four values of that line. A two-column line "500 4200" becomes (1, 500,
                    ' 4200, 0, 0), because unset Double slots are 0.
                    ReDim RecList(ValList.GetUpperBound(1), ValList.GetUpperBound(0))   ' Transposing ValList to RecList because indexing in VB is different from other language
                    For FieldCount = 0 To RecList.GetUpperBound(0)
                        RecList(FieldCount, 0) = FieldCount + 1
                        For i = 1 To RecList.GetUpperBound(1)
                            RecList(FieldCount, i) = ValList(i - 1, FieldCount)  ' Accept fewer than 3 columns of data because it will default to first 2 column and no 4th column
                        Next i
                    Next FieldCount
                    'Return true that everything is done
                    retStat = True
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return retStat
    End Function

    ''' <summary>
    ''' Reads the count from the first line containing NREC, taking the text between "=" and "!".
    ''' For example, "NREC = 25 !" sizes RecList to 25 rows of 5 columns. It then skips to the
    ''' second END-marked line and reads receptor rows from there. It returns True only when the
    ''' rows read equal that count.
    ''' </summary>
    Private Function ReadCALPUFFInputFile(FileName As String) As Boolean
        Dim linedata As String()
        Dim LineContent As String
        Dim FileContent As String
        Dim ContentList As String()
        Dim retstat As Boolean
        Dim i As Long
        Dim NR As Long
        Dim NList As Integer

        retstat = False
        'Use a string as the set of lines
        FileContent = File.ReadAllText(FileName)
        FileContent = FileContent.Replace(vbLf, "")
        ContentList = FileContent.Split(vbCr)
        i = 0
        If ContentList.GetUpperBound(0) > 1 Then   'A 1 line file should be the result of Unix conversion to Dos ending with a simple LF, not CRLF
            ' The file must contain NREC. Otherwise i runs past the array, and the exception is
            ' caught and reported by ReadXYInputFile.
            Do While Not ContentList(i).Contains("NREC") '     Find the counting part
                i += 1
            Loop
            LineContent = ContentList(i)
            linedata = LineContent.Split("=")
            LineContent = linedata(1)
            NR = Trim(LineContent.Split("!")(0))      'Get the total number of receptor defined in CALPUFF
            ReDim RecList(NR - 1, 4)
            ' The test runs before i moves, so if the NREC line itself contains END, the search
            ' stops on that line. Reaching the last line is treated as having found no receptors.
            Do Until ContentList(i).Contains("END") Or i = ContentList.GetUpperBound(0)
                i += 1
            Loop
            If i = ContentList.GetUpperBound(0) Then
                MessageBox.Show("No receptors found in file, please check file content", AppName, MessageBoxButtons.OK)
                Return False
            End If
            ' Stepping past the first END line makes the next search find a second END line, where
            ' the receptor rows begin.
            i += 1
            Do Until ContentList(i).Contains("END") Or i = ContentList.GetUpperBound(0)
                i += 1
            Loop
            If i = ContentList.GetUpperBound(0) Then
                MessageBox.Show("No receptors found in file, please check file content", AppName, MessageBoxButtons.OK)
                Return False
            End If
            'Start reading the list here
            NList = 0
            ' Every receptor line must carry its own END terminator, and reading stops at the
            ' first line without one. For example, "1 ! X = 500.0, 4200.0, 0.0, 10.0 ! !END!"
            ' gives the columns 1, 500.0, 4200.0, 0.0 and 10.0.
            Do While ContentList(i).Contains("END") Or i = ContentList.GetUpperBound(0)
                LineContent = ContentList(i)
                linedata = LineContent.Split(",")
                RecList(NList, 0) = Trim(linedata(0).Split("!")(0))
                RecList(NList, 1) = Trim(linedata(0).Split("=")(1))
                RecList(NList, 2) = Trim(linedata(1))
                RecList(NList, 3) = Trim(linedata(2))
                RecList(NList, 4) = Trim(linedata(3).Split("!")(0))
                i += 1
                NList += 1
            Loop
            If i = ContentList.GetUpperBound(0) Then
                MessageBox.Show("No receptors found in file, please check file content", AppName, MessageBoxButtons.OK)
                Return False
            End If
            ' A count that does not match gives False, but the rows already read stay in RecList.
            If NList <> NR Then
                MessageBox.Show("The number of receptors indicated does not match the number in the list, please check file", AppName, MessageBoxButtons.OK)
                retstat = False
            Else
                retstat = True
            End If
        Else
            MessageBox.Show("It looks like your file might be in UNIX format, please try to convert to DOS format first", AppName, MessageBoxButtons.OK)
            Return False
        End If
        Return retstat
    End Function

    ''' <summary>
    ''' Return the format corresponding to any file type
    ''' </summary>
    ''' <param name="s"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetFileFormat(s As String) As String
        Dim temp As String()
        temp = Split(s, ")")
        temp(0) = temp(0).Replace("(", "")
        Return Trim(temp(0))
    End Function

    Private Function GetShortFileName(FileName As String) As String
        ' The name is tried relative to WorkingDirectory first and then as given, so an absolute
        ' path fails the first test and passes the second. If neither exists, an empty string is
        ' returned.
        If File.Exists(GetShortPathName(WorkingDirectory & "\" & FileName, DirectoryPathLength.WindowsXP)) Then
            Return GetShortPathName(WorkingDirectory & "\" & FileName, DirectoryPathLength.WindowsXP)
        ElseIf File.Exists(GetShortPathName(FileName, DirectoryPathLength.WindowsXP)) Then
            Return GetShortPathName(FileName, DirectoryPathLength.WindowsXP)
        End If
        Return ""
    End Function
    ''' <summary>
    ''' With no WorkDir, the working directory and a separator are put in front of the name. A
    ''' supplied WorkDir is joined directly, so it must already end in "\". For example, "C:\run\"
    ''' with "a.dat" gives C:\run\a.dat.
    ''' </summary>
    Public Function IsFileWithRelPathExist(FileName As String, Optional WorkDir As String = "") As Boolean
        If WorkDir = "" Then
            'Support backward compatible manner
            Return File.Exists(WorkingDirectory & "\" & FileName)
        Else
            Return File.Exists(WorkDir & FileName)
        End If
    End Function

End Class
