' Holds one session's run settings for the land-use gridding processor and moves them between a
' keyed control file and the program. Initialise sets defaults, taking the working directory and
' the executable and parameter paths from a configuration object, and loads grid settings when the
' configuration names a grid file. Read overlays those defaults by passing each parsed name and
' value to AssignVar, which writes a field here or a member of Grid. Save writes the whole control
' file back from the same fields, and UpdateCALPROConfig pushes the directory and paths into the
' configuration. Initialise must run first, since Read and Save both use Grid.
Imports System.IO
Public Class AppParamsInfo
    ''' <summary>
    ''' Initialise resets it to False; Read and Save leave it unchanged.
    ''' </summary>
    Public ParamsEdited As Boolean                                       'Did we make any changes ?
    Public ControlFile As String                                         'Control file name (with path)
    Public WorkingDirectory As String                                    'Working directory where the CTGPROC.CTL file stands.
    Public ExecutableFile As String                                      'Executable file name (with path)
    Public ParameterFile As String                                       'Parameter file name (with path)
    Public DataOutputFile As String                                      'Data output file name (with path)
    ''' <summary>
    ''' Encodes LFINAL: AssignVar stores 0 when LFINAL is true and 1 when false, and Save writes
    ''' LFINAL = T only for 0, so any other value is saved as F.
    ''' </summary>
    Public OutputFileType As Integer
    Public ListOutputFile As String                                      'List output file name (with path)
    ''' <summary>
    ''' Initialise gives it the same default as PrevDatFile, but Read and Save neither read nor
    ''' write it, so the PREVDAT key only changes PrevDatFile.
    ''' </summary>
    Public ContFile As String
    Public TextEditor As String                                          'Text editor to use for the selected files

    Public ConvertFileNameToLowerCase As Boolean 'CTGPROC.CTL - Input(0A), all file names will be converted to lower case if LCFILES = T
    ' Otherwise, if LCFILES = F, file names will be converted to UPPER CASE(LCFILES)
    ' Default: T ! LCFILES = T !
    Public Grid As GridSettings
    ''' <summary>
    ''' Raised by Initialise when Grid.Read succeeds on the configured grid file, and raised again
    ''' at the end of any Read that does not stop on an AssignVar failure, whether or not the file
    ''' held grid keys.
    ''' </summary>
    Public IsGridLoaded As Boolean
    Public IsPrevDatUsed As Boolean   'Is PREVDAT file used ?
    ''' <summary>
    ''' Parallel arrays: a slot of LandUseFileName holds a file name and the same slot of
    ''' LandUseFileFormat holds the key it was read under, such as CTG or MODIS; NDBF sizes both and
    ''' Save writes one line per slot.
    ''' </summary>
    Public LandUseFileName() As String                                       ' NDBF line
    Public LandUseFileFormat() As String                                       ' defines the format of the LandUseFileName(i)
    ''' <summary>
    ''' Next free slot in the two land-use arrays; Read resets it to 0 and each land-use format key
    ''' in AssignVar fills that slot and then increments it, so it equals the number of files read
    ''' so far.
    ''' </summary>
    Private FileCount As Integer
    ''' <summary>
    ''' IGRID value; Initialise sets 1 and AssignVar overwrites it with any numeric value, but Save
    ''' does not write it back.
    ''' </summary>
    Public GridType As Integer
    Public CoastLineProcessed As Boolean     ' CTGPROC.CTL - Input Group (1), Is coastline data processed ? LCOAST
    Public DataPercentageThreshold As String  'CTGPROC.CTL - Input Group (1), QA threshold of data point in each grid cell comparing to the average number of data points/ grid
    Public PrevDatFile As String  'CTGPROC.CTL - Input Group (0), in case LPREV=T, the name of the previous LU Dat file
    Public PrevDatFileUsed As Boolean  '; CTGPROC.CTL - Input Group (0), LPREV value (is continuation file used ?)
    Public USGS_CTGValue As String 'CTGPROC.CTL - Input Group (0), MESHCTG (LULC=1, CTG) Specify a mesh density for CTG and USGS GLAZ file types: (MESHCTG) Default=1 ! MESHCTG = 1 !
    Public USGS_GlobalValue As String ' CTGPROC.CTL - Input Group (0), MESHCTG (LULC=2, GLAZ) Specify a mesh density for CTG and USGS GLAZ file types: (MESHGLAZ) Default=1 ! MESHGLAZ = 1 !
    Public CreateCoordsPlotFile As Boolean 'CTGPROC.CTL - Input Group (0), LQACELL = F (Create QA plot files of land use data points?)
    ''' <summary>
    ''' Holds the opposite of LBLNREAD: AssignVar stores Not of the parsed flag and Save writes Not
    ''' of this field, so True means raw coastline data is processed and the BLN file is produced.
    ''' </summary>
    Public RawCoastDataUsed As Boolean  ' LBLNREAD = F
    ''' <summary>
    ''' Raw coastline data file named by the GSHHSIN key; Save only writes its value when
    ''' RawCoastDataUsed is True.
    ''' </summary>
    Public DataPointFileName As String
    ''' <summary>
    ''' Coastline polygon file named by the COASTBLN key, written by Save in both coastline modes.
    ''' </summary>
    Public BLNFileName As String
    Public LandUseTypeReplacedByMarine As Boolean ' LMARSWAP
    Public EmptyValueReplacedByMarine As Boolean ' LMARFILL
    Public MarineLandUseType As String  'IOCEAN
    ''' <summary>
    ''' LSNOW flag; AssignVar accepts only T or F for it and Save writes it back through ConvBool.
    ''' </summary>
    Public SnowGridProcessed As Boolean
    Private ConfigFileCopy As ConfigFileInfo                     'Copy of Config file for that session only.

    ''' <summary>
    ''' Resets every setting to its default and keeps the configuration object for later lookups and
    ''' for UpdateCALPROConfig. Executable and parameter paths come from the configuration first and
    ''' the application directory second. It has to run before Read, because AssignVar writes into
    ''' Grid and into the land-use arrays allocated here, and Grid would otherwise be Nothing.
    ''' </summary>
    Public Sub Initialise(ByVal configFile As ConfigFileInfo)
        Dim appPath As String
        ' The application's own directory is both the fallback working directory and the second
        ' place searched for the executable and parameter files.
        appPath = My.Application.Info.DirectoryPath     'Get current directory
        ParamsEdited = False
        ' Kept so GRID_PATHNAME can be looked up below and so UpdateCALPROConfig writes into this
        ' same object.
        ConfigFileCopy = configFile
        ' LCFILES defaults to T, matching the default Save prints in the written file.
        ConvertFileNameToLowerCase = True
        ' Input Group (0a)
        ControlFile = "Untitled"
        ' An empty WorkDir in the configuration selects the application directory instead.
        If configFile.WorkDir <> "" Then 'If work directory is not mentionned in config file, take application directory
            WorkingDirectory = configFile.WorkDir
        Else
            WorkingDirectory = appPath
        End If
        ' Only one trailing backslash is removed, for example "C:\runs\" becomes "C:\runs", so
        ' GetShortFileName and IsFileWithRelPathExist can append "\" and a file name without
        ' doubling the separator.
        If (Right(Trim(WorkingDirectory), 1) = "\") Then
            WorkingDirectory = Left(Trim(WorkingDirectory), Len(WorkingDirectory) - 1)
        End If
        ' first look in the config file to see if we have a value for the executable
        ' if it exist, use the value. otherwise, look on local directory and try to use it.
        ' if we cannot find it, then do not give it any value.
        If (File.Exists(configFile.Find(Utils.AppName & "_EXE"))) Then
            ExecutableFile = configFile.Find(Utils.AppName & "_EXE")
        ElseIf (File.Exists(appPath & "\" & Utils.AppName & ".exe")) Then
            ExecutableFile = appPath & "\" & Utils.AppName & ".exe"
        Else
            ' Left empty when neither location holds the file; UpdateCALPROConfig will then store
            ' that empty value under the _EXE key.
            ExecutableFile = ""
        End If
        ' Same two-step search as the executable, with params.ctg in the application directory as
        ' the fallback.
        If (File.Exists(configFile.Find(Utils.AppName & "_PARAM"))) Then
            ParameterFile = configFile.Find(Utils.AppName & "_PARAM")
        ElseIf (File.Exists(appPath & "\params.ctg")) Then
            ParameterFile = appPath & "\params.ctg"
        Else
            ParameterFile = ""
        End If
        ' A bare name with no directory, written into the control file exactly as given.
        ListOutputFile = Utils.AppName() & ".lst"
        DataOutputFile = "lu.dat"

        ContFile = "prev.dat" ' Input Group (0), in case LPREV=T, the name of the previous LU Dat file
        PrevDatFile = "prev.dat"
        ' Taken from the configuration with no existence check.
        TextEditor = configFile.TxtEditor
        ' Coastline and snow processing both start switched off, matching the defaults Save
        ' prints.
        CoastLineProcessed = False ' Input Group (1), Is coastline data processed?  (LCOAST)

        SnowGridProcessed = False

        ' ITHRESH and IOCEAN are kept as text and copied straight into the saved file, so whatever
        ' text the control file held is written back unchanged apart from trimming.
        DataPercentageThreshold = "75" 'Input Group (1), QA threshold of data point in each grid cell
        ' comparing to the average number of data points/ grid 
        ' (ITHRESH), Default: 75

        MarineLandUseType = "55"
        LandUseTypeReplacedByMarine = False
        ' LMARFILL starts True while LMARSWAP starts False, matching the defaults printed by Save.
        EmptyValueReplacedByMarine = True
        'Input Group (0), file defining the mesh density for USGS CTG (compressed formats) and GLAZ Global formats
        USGS_CTGValue = "1"
        ' Both mesh densities start at 1; AssignVar replaces them with CInt of the value read,
        ' stored back as text.
        USGS_GlobalValue = "1"
        PrevDatFileUsed = False                                  ' Input Group (0), LPREV value (is continuation file used ?)
        ' Both arrays start with one slot, index 0, holding Nothing, so until an NDBF key resizes
        ' them Save writes NDBF = 1 and loops over that single slot.
        ReDim LandUseFileName(0)
        ReDim LandUseFileFormat(0)
        ' Corresponds to LBLNREAD = F, since this field is its inverse.
        RawCoastDataUsed = True
        ' Reset here and raised only if the configured grid file loads below.
        IsGridLoaded = False
        ' Check if GRID information is stored in the CTGPROC.CFG (GRID_PATHNAME) file for this application            
        GridType = 1        ' (IGRID), Grid type, UTM by default
        'check config file to see if the grid information is inside.
        Dim GridFilePath As String
        ' An empty result skips grid loading and leaves Grid with whatever values a new
        ' GridSettings has.
        GridFilePath = ConfigFileCopy.Find("GRID_PATHNAME")
        ' A fresh GridSettings is created on every Initialise, so grid values from an earlier
        ' session are discarded even when loading fails.
        Grid = New GridSettings
        If GridFilePath <> "" Then
            ' Grid.Read reports success as a Boolean; a False result leaves IsGridLoaded False but
            ' keeps this Grid object in place.
            If Grid.Read(GridFilePath) Then
                IsGridLoaded = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Parses a control file into the fields and Grid, overlaying the values Initialise set. Each
    ''' parsed line with a non-blank value goes to AssignVar; if AssignVar rejects one, Read returns
    ''' False at once and keeps the assignments already made. Lines the parser cannot handle are
    ''' counted, and after four such failures the user is asked whether to go on. Because keys are
    ''' applied in file order, NDBF must precede the land-use file keys, PMAP the projection values,
    ''' and NRING, NRAYS and IPROC their list entries.
    ''' </summary>
    Public Function Read(ByVal InputFileName As String) As Boolean
        Dim Lines As String() 'created to parse the input file in one step
        Dim Chaine As String                                         ' string
        Dim I As Integer
        Dim ErrCount As Integer                                      ' Nbr of parsing error
        Dim ErrMsg As String                                         ' Variable to store error msgs
        Dim ContReadErr As Boolean                                   ' Continue Read with errors?
        Dim ErrAns As MsgBoxResult                                   ' Answer for Yes/No question
        Dim VarName As String ' Variable name
        Dim VarVal As String 'value of these variables
        Dim separator As String
        ErrCount = 0 'Init nbr of errors
        separator = ","
        VarName = ""
        VarVal = ""
        ' File.ReadAllText throws for a missing or unreadable file and nothing in Read catches it,
        ' so the caller receives the exception; the same holds for conversion exceptions raised
        ' inside AssignVar.
        Chaine = File.ReadAllText(InputFileName)
        ' FileCount restarts at 0 so a second Read fills the land-use arrays from slot 0 again;
        ' the arrays themselves are only cleared when an NDBF key re-dimensions them.
        FileCount = 0
        ' Line feeds are removed before splitting so no entry carries a stray line feed into the
        ' parser.
        Chaine = Chaine.Replace(vbLf, "")
        Lines = Chaine.Split(vbCrLf)
        I = 0
        While I < Lines.Length

            ' Read 1 line data
            If (Utils.ParseInpData(Lines, I, VarName, VarVal, separator) = True) Then
                ' A line with a blank value is skipped without error, so the default stays in
                ' force for any key left empty in the file.
                If Len(Trim(VarVal)) <> 0 Then

                    ' Get value for that variable name
                    If AssignVar(VarName, VarVal) = False Then 'try to assign the value for that variable
                        ' Fields assigned before the failing key keep their new values; nothing is
                        ' rolled back.
                        Read = False 'error did occur
                        Exit Function 'go away, if you can not assign one value, then all is lost!
                    End If
                End If
            Else
                ' An Error did occur while processing file
                ErrCount = ErrCount + 1 'increment err counter
            End If
            ' Advances after both successful and failed parses, so a bad line is never retried.
            I = I + 1
            ' Test How Many Errors
            If ErrCount > 3 Then
                ' Ask to continue with errors
                ErrMsg = "There have been more than 3 errors in the Input File " & InputFileName &
                    ".  Input file may not be a CALMET control file.  Do wish to continue reading the file?"
                ' Shown once ErrCount exceeds 3, that is after the fourth failed line since the
                ' last reset.
                ErrAns = MsgBox(ErrMsg, MsgBoxStyle.YesNo, Utils.AppName())
                If ErrAns = MsgBoxResult.Yes Then
                    ' Answering Yes resets the count, so the question comes again after four more
                    ' failures.
                    ErrCount = 0
                    ContReadErr = True
                Else
                    ContReadErr = False
                    ' Answering No leaves the loop, and control then reaches the same IsGridLoaded
                    ' assignment and True result as a complete read.
                    Exit While 'error exit from the loop - we leave here with a error
                End If

            End If
        End While
        ' Set whether or not any grid key was read.
        IsGridLoaded = True
        Read = True 'read was successful
    End Function

    ' Method to convert Year, Monnth, Day into a DateTime variable
    Private Function ConvYearMonthDayIntoDate(ByVal Year As Integer,
    ByVal Month As Integer, ByVal Day As Integer) As DateTime
        ' The DateTime constructor throws ArgumentOutOfRangeException for an impossible date, such
        ' as month 13 or 30 February.
        Dim t As DateTime = New DateTime(Year, Month, Day)
        Return t
    End Function

    ' Save new CTGPROC configuration file
    Public Function UpdateCALPROConfig() As Boolean
        ' Copies the working directory, executable path and parameter path into the configuration
        ' object kept by Initialise and asks it to persist; a failed write is reported with the
        ' object's own message when it has one and the function returns False, while True means
        ' IsWriteOk was set after Update.
        ConfigFileCopy.WorkDir = WorkingDirectory
        ConfigFileCopy.Replace(Utils.AppName & "_EXE", ExecutableFile)
        ConfigFileCopy.Replace(Utils.AppName & "_PARAM", ParameterFile)

        ' Update has to follow the three assignments so the new values are part of what it writes;
        ' IsWriteOk is only meaningful afterwards.
        ConfigFileCopy.Update()
        If Not ConfigFileCopy.IsWriteOk Then
            ' An empty ErrorMessage falls back to a generic text.
            If ConfigFileCopy.ErrorMessage <> "" Then
                MsgBox(ConfigFileCopy.ErrorMessage,
                MsgBoxStyle.Exclamation)
            Else
                MsgBox("Problem while writting the CALPRO config file",
                MsgBoxStyle.Exclamation)
            End If
            Return False
        End If
        Return True
    End Function

    ' Method that assigns value for variables
    Private Function AssignVar(ByVal VarName As String, ByVal VarVal As Object) As Boolean
        ' Surrounding spaces are removed from the key before every comparison below.
        Dim VarNameTrimmed As String
        ' Input Group (0a) : Definition of the number of files (NDBF = ...
        VarNameTrimmed = Trim(VarName)

        If VarNameTrimmed = "NDBF" Then
            ' A non-numeric NDBF returns False, which stops Read.
            If (IsNumeric(VarVal)) Then
                ' NDBF = 3 gives indices 0 to 2 in both arrays and NDBF = 0 gives empty arrays;
                ' re-dimensioning without Preserve clears any names already stored, so file keys
                ' read before NDBF are lost.
                ReDim LandUseFileName(CInt(VarVal) - 1)
                ReDim LandUseFileFormat(CInt(VarVal) - 1)
            Else
                Return False
            End If
            ' CTGPROC.CTL - Input(0A), Default : LU.DAT        ! LUDAT
        ElseIf VarNameTrimmed = "LUDAT" Then 'continuation file name
            DataOutputFile = Trim(VarVal)
        ElseIf VarNameTrimmed = "RUNLST" Then 'RUNLST  = CTGPROC.LST   output   ! RUNLST  = "
            ListOutputFile = Trim(VarVal)
        ElseIf VarNameTrimmed = "PREVDAT" Then 'PREVDAT =  prev.dat      input    ! PREVDAT =  " 
            PrevDatFile = Trim(VarVal)
        ElseIf VarNameTrimmed = "GSHHSIN" Then 'GSHHSF.B        input     ! GSHHSIN  = " 
            DataPointFileName = Trim(VarVal)
        ElseIf VarNameTrimmed = "COASTBLN" Then 'COAST.BLN        input or  ! COASTBLN = 
            BLNFileName = Trim(VarVal)
        ElseIf (VarNameTrimmed = "CTG") OrElse
            (VarNameTrimmed = "GEN") OrElse
            (VarNameTrimmed = "NZGEN") OrElse
            (VarNameTrimmed = "GLAZNA") OrElse
            (VarNameTrimmed = "GLAZSA") OrElse
            (VarNameTrimmed = "GLAZEU") OrElse
            (VarNameTrimmed = "GLAZAS") OrElse
            (VarNameTrimmed = "GLAZAF") OrElse
            (VarNameTrimmed = "GLAZAP") OrElse
            (VarNameTrimmed = "NLCD92") OrElse
            (VarNameTrimmed = "NLCDTF") OrElse
            (VarNameTrimmed = "NLCD01") OrElse
            (VarNameTrimmed = "GLC2K") OrElse
            (VarNameTrimmed = "UMDGLC") OrElse
            (VarNameTrimmed = "MODIS") Then
            ' The file name goes into the slot FileCount points at and the trimmed key into the
            ' parallel format slot, so the order of these lines in the control file becomes the
            ' order Save writes them; more file keys than NDBF announced raise
            ' IndexOutOfRangeException, because the arrays are not enlarged.
            LandUseFileName(FileCount) = Trim(VarVal)
            LandUseFileFormat(FileCount) = Trim(VarName)
            FileCount = FileCount + 1

        ElseIf (VarNameTrimmed = "LFINAL") Then
            ' T maps to 0 and F to 1; Save reverses the mapping.
            If (Utils.ConvStringToBool(VarVal) = True) Then
                OutputFileType = 0
            Else
                OutputFileType = 1
            End If
        ElseIf (VarNameTrimmed = "LPREV") Then
            ' LPREV, LCOAST and LCFILES go through ConvStringToBool without the T/F check used for
            ' LQACELL and the marine flags, so any text ConvStringToBool accepts is taken.
            PrevDatFileUsed = Utils.ConvStringToBool(Trim(CStr(VarVal)))
        ElseIf (VarNameTrimmed = "LCOAST") Then
            CoastLineProcessed = Utils.ConvStringToBool(VarVal)
        ElseIf (VarNameTrimmed = "LBLNREAD") Then
            ' Inverted on purpose of the field's meaning: LBLNREAD = T sets RawCoastDataUsed
            ' False.
            RawCoastDataUsed = Not (Utils.ConvStringToBool(VarVal))
        ElseIf (VarNameTrimmed = "MESHCTG") Then
            If (IsNumeric(VarVal)) Then
                ' CInt rounds to the nearest integer with ties to even, so "2.6" becomes 3 and
                ' "2.5" becomes 2; the integer is then stored as text in the string field, and
                ' MESHGLAZ below works the same way.
                USGS_CTGValue = CInt(VarVal)
            Else
                Return False
            End If
        ElseIf (VarNameTrimmed = "MESHGLAZ") Then
            If (IsNumeric(VarVal)) Then
                USGS_GlobalValue = CInt(VarVal)
            Else
                Return False
            End If
        ElseIf (VarNameTrimmed = "LQACELL") Then
            ' Only the trimmed values T and F pass; anything else, such as "TRUE", returns False
            ' and stops Read.
            If (Trim(VarVal) = "F" Or Trim(VarVal) = "T") Then
                CreateCoordsPlotFile = Utils.ConvStringToBool(VarVal)
            Else
                Return False
            End If
        ElseIf (VarNameTrimmed = "LSNOW") Then
            If (Trim(VarVal) = "F" Or Trim(VarVal) = "T") Then
                SnowGridProcessed = Utils.ConvStringToBool(VarVal)
            Else
                Return False
            End If
        ElseIf VarNameTrimmed = "LMARSWAP" Then
            If (Trim(VarVal) = "F" Or Trim(VarVal) = "T") Then
                LandUseTypeReplacedByMarine = Utils.ConvStringToBool(VarVal)
            Else
                Return False
            End If
        ElseIf VarNameTrimmed = "LMARFILL" Then
            If (Trim(VarVal) = "F" Or Trim(VarVal) = "T") Then
                EmptyValueReplacedByMarine = Utils.ConvStringToBool(VarVal)
            Else
                Return False
            End If
        ElseIf VarNameTrimmed = "IOCEAN" Then
            ' A non-numeric IOCEAN value is ignored without error, leaving the previous value, by
            ' default "55", and the function still returns True.
            If (IsNumeric(VarVal)) Then            'Get I_OCEAN
                MarineLandUseType = Trim(VarVal)
            End If
        ElseIf VarNameTrimmed = "LCFILES" Then
            ConvertFileNameToLowerCase = Utils.ConvStringToBool(VarVal)
        ElseIf VarNameTrimmed = "ITHRESH" Then
            DataPercentageThreshold = Trim(VarVal)
        ElseIf VarNameTrimmed = "PMAP" Then
            ' Must precede FEAST, FNORTH and the RLAT and RLON keys, which all branch on this
            ' value.
            Grid.ProjectionType = Trim(VarVal)
        ElseIf VarNameTrimmed = "FEAST" Then
            ' Only LCC, LAZA and TTM store a false easting, and FNORTH below follows the same
            ' rule; under any other projection type the value is discarded.
            Select Case Grid.ProjectionType
                Case "LCC"
                    Grid.LCCFEast = CDbl(Trim(VarVal))
                Case "LAZA"
                    Grid.LAZAFEast = CDbl(Trim(VarVal))
                Case "TTM"
                    Grid.TTMFEast = CDbl(Trim(VarVal))
            End Select
        ElseIf VarNameTrimmed = "FNORTH" Then
            Select Case Grid.ProjectionType
                Case "LCC"
                    Grid.LCCFNorth = CDbl(Trim(VarVal))
                Case "LAZA"
                    Grid.LAZAFNorth = CDbl(Trim(VarVal))
                Case "TTM"
                    Grid.TTMFNorth = CDbl(Trim(VarVal))
            End Select
        ElseIf VarNameTrimmed = "IUTMZN" Then
            ' Stored regardless of projection type, as are UTMHEM, DATUM, the reference point, NX,
            ' NY and DGRIDKM.
            Grid.UTMZone = CInt(Trim(VarVal))
        ElseIf VarNameTrimmed = "UTMHEM" Then
            Grid.Hemisphere = Trim(VarVal)
        ElseIf VarNameTrimmed = "RLAT0" Then
            ' The latitude text is converted by Utils.ConvLatStringToDbl; five projection types
            ' store it, and any other, such as UTM, drops it, with RLON0 below handled the same
            ' way.
            Select Case Grid.ProjectionType
                Case "LCC"
                    Grid.LCCRLat0 = Utils.ConvLatStringToDbl(VarVal)
                Case "LAZA"
                    Grid.LAZARLat0 = Utils.ConvLatStringToDbl(VarVal)
                Case "TTM"
                    Grid.TTMRlat0 = Utils.ConvLatStringToDbl(VarVal)
                Case "PS"
                    Grid.PSRlat0 = Utils.ConvLatStringToDbl(VarVal)
                Case "EM"
                    Grid.EMRLat0 = Utils.ConvLatStringToDbl(VarVal)
            End Select
        ElseIf VarNameTrimmed = "RLON0" Then
            Select Case Grid.ProjectionType
                Case "LCC"
                    Grid.LCCRLon0 = Utils.ConvLonStringToDbl(VarVal)
                Case "LAZA"
                    Grid.LAZARLon0 = Utils.ConvLonStringToDbl(VarVal)
                Case "TTM"
                    Grid.TTMRLon0 = Utils.ConvLonStringToDbl(VarVal)
                Case "PS"
                    Grid.PSRLon0 = Utils.ConvLonStringToDbl(VarVal)
                Case "EM"
                    Grid.EMRLon0 = Utils.ConvLonStringToDbl(VarVal)
            End Select
        ElseIf VarNameTrimmed = "RLAT1" Then
            ' RLAT1 is kept for LCC and PS only.
            Select Case Grid.ProjectionType
                Case "LCC"
                    Grid.LCCRLat1 = Utils.ConvLatStringToDbl(VarVal)
                Case "PS"
                    Grid.PSRLat1 = Utils.ConvLatStringToDbl(VarVal)
            End Select
        ElseIf VarNameTrimmed = "RLAT2" Then
            ' For PS, RLAT2 is accepted but not stored; only LCC keeps it.
            Select Case Grid.ProjectionType
                Case "LCC"
                    Grid.LCCRLat2 = Utils.ConvLatStringToDbl(VarVal)
                Case "PS"
            End Select
        ElseIf VarNameTrimmed = "DATUM" Then
            Grid.DatumCode = Trim(VarVal)
        ElseIf VarNameTrimmed = "IGRID" Then
            If (IsNumeric(VarVal)) Then
                ' Any numeric text is accepted and converted implicitly to Integer, so "2" gives
                ' GridType 2.
                GridType = VarVal
            Else
                Return False
            End If
        ElseIf VarNameTrimmed = "XREFKM" Then
            Grid.RefX = CDbl(Trim(VarVal))
        ElseIf VarNameTrimmed = "YREFKM" Then
            Grid.RefY = CDbl(Trim(VarVal))
        ElseIf VarNameTrimmed = "NX" Then
            Grid.NX = CLng(Trim(VarVal))
        ElseIf VarNameTrimmed = "NY" Then
            Grid.NY = CLng(Trim(VarVal))
        ElseIf VarNameTrimmed = "DGRIDKM" Then
            Grid.Resolution = CDbl(Trim(VarVal))
        ElseIf VarNameTrimmed = "NRING" Then
            If (IsNumeric(VarVal)) Then
                ' NRING = 4 sizes RingsRadius to four entries, indices 0 to 3, for the DISKM
                ' values to fill.
                ReDim Grid.RingsRadius(CInt(VarVal) - 1)
            Else
                Return False
            End If
        ElseIf VarNameTrimmed = "NRAYS" Then
            If (IsNumeric(VarVal)) Then
                ReDim Grid.RaysAngles(CInt(VarVal) - 1)
                ' RingsCount, the next DISKM slot, is reset here rather than under NRING, so DISKM
                ' entries start at slot 0 only when NRAYS was read before them or the counter is
                ' already zero.
                Grid.RingsCount = 0
            Else
                Return False
            End If
        ElseIf VarNameTrimmed = "IPROC" Then
            If (IsNumeric(VarVal)) Then
                ' Stored less one, so IPROC = 1 gives ElevationProcess 0; RaysCount, the next
                ' ANGDEG slot, is reset here.
                Grid.ElevationProcess = CInt(VarVal) - 1
                Grid.RaysCount = 0
            Else
                Return False
            End If
        ElseIf VarNameTrimmed = "DISKM" Then
            ' Each DISKM value is appended at RingsCount; more entries than NRING allocated raise
            ' IndexOutOfRangeException.
            Grid.RingsRadius(Grid.RingsCount) = CDbl(Trim(VarVal))
            Grid.RingsCount += 1
        ElseIf VarNameTrimmed = "ANGDEG" Then
            ' ANGDEG fills RaysAngles the same way, bounded by the NRAYS size.
            Grid.RaysAngles(Grid.RaysCount) = CDbl(Trim(VarVal))
            Grid.RaysCount += 1
        ElseIf VarNameTrimmed = "DCTG" OrElse
            VarNameTrimmed = "DUSGSLA" OrElse
            VarNameTrimmed = "DNZGEN" OrElse
            VarNameTrimmed = "DNLCD" OrElse
            VarNameTrimmed = "DGLC2K" OrElse
            VarNameTrimmed = "DUMDGLC" OrElse
            VarNameTrimmed = "DMODIS" Then
            ' input datum-region keys are accepted, nothing to store
        Else
            ' Any key not listed above makes Read stop with False.
            Return False ' unknown variable name
        End If
        ' Reached for every listed key, including values dropped by an unmatched projection case.
        Return True

    End Function

    ' Converts a boolean into T/F
    Private Function ConvBool(ByVal b As Boolean) As String
        If b Then
            Return "T"
        End If
        Return "F"
    End Function

    ' Converts a boolean into 1/0
    Private Function ConvBoolToIntValue(ByVal b As Boolean) As String
        If b Then
            Return CStr(1)
        End If
        Return CStr(0)
    End Function

    ' To save file
    Public Sub Save(filename As String)
        Dim nbf As Integer
        Dim ox As Double
        Dim oy As Double

        Dim Chaine As String = ""

        ' ox and oy are shared by the three projection blocks below; starting at zero gives FEAST
        ' = 0 and FNORTH = 0 when the projection has no false origin, such as UTM.
        ox = 0.0
        oy = 0.0

        Chaine = ""
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Utils.AddLineTo(Chaine, "-------------------------------------------------------------------------------")
        Utils.AddLineTo(Chaine, " ")
        Utils.AddLineTo(Chaine, "                 CTGPROC  PROCESSOR CONTROL FILE")
        Utils.AddLineTo(Chaine, "                 -----------------------------")
        Utils.AddLineTo(Chaine, " ")
        Utils.AddLineTo(Chaine, "  CTGPROC reads a Land Use and Land Cover (LULC) data file and determines")
        Utils.AddLineTo(Chaine, "  fractional land use for each grid cell in a user-specified gridded")
        Utils.AddLineTo(Chaine, "  domain.  If the domain requires multiple files, CTGPROC is applied")
        Utils.AddLineTo(Chaine, "  iteratively (continuation option) to build the land use grid")
        Utils.AddLineTo(Chaine, "  incrementally.  The LULC file types that are supported are listed in")
        Utils.AddLineTo(Chaine, "  Input Subgroup 0b.")
        Utils.AddLineTo(Chaine, " ")
        Utils.AddLineTo(Chaine, "-------------------------------------------------------------------------------")
        Utils.AddLineTo(Chaine, " ")
        Utils.AddLineTo(Chaine, "INPUT GROUP: 0 -- Input and Output Files")
        Utils.AddLineTo(Chaine, "--------------")
        Utils.AddLineTo(Chaine, " ")
        Utils.AddLineTo(Chaine, "-------------")
        Utils.AddLineTo(Chaine, "Subgroup (0a)")
        Utils.AddLineTo(Chaine, "-------------")
        Utils.AddLineTo(Chaine, " ")
        Utils.AddLineTo(Chaine, "     Number of Land Use Data Files provided in Subgroup 0b")
        Utils.AddLineTo(Chaine, " ")
        ' Written from the array length rather than from FileCount, so it counts allocated slots
        ' whether or not each was filled.
        Utils.AddLineTo(Chaine, "     (NDBF)                     Default: 0      ! NDBF = " & LandUseFileName.Length.ToString() & " !")
        Utils.AddLineTo(Chaine, " ")
        Utils.AddLineTo(Chaine, " ")
        Utils.AddLineTo(Chaine, "     Other Input and Output files:")
        Utils.AddLineTo(Chaine, "     -----------------------------")
        Utils.AddLineTo(Chaine, " ")
        Utils.AddLineTo(Chaine, "     Default Name    Type        File Name")
        Utils.AddLineTo(Chaine, "     ------------    ----        ---------")
        Utils.AddLineTo(Chaine, "     PREV.DAT      input    ! PREVDAT =  " & PrevDatFile & "      !")
        Utils.AddLineTo(Chaine, "     LU.DAT        output   ! LUDAT =  " & DataOutputFile & "      !")
        Utils.AddLineTo(Chaine, "     CTGPROC.LST   output   ! RUNLST  = " & ListOutputFile & "   !")
        Utils.AddLineTo(Chaine, "    ---------------------------------------------------------")
        Utils.AddLineTo(Chaine, "    (Coastline Data)")
        Utils.AddLineTo(Chaine, "       USGS Global Self-consistent Hierarchical High-resolution")
        Utils.AddLineTo(Chaine, "       Shoreline(Database(GSHHS))")
        ' Without raw data the GSHHSIN line is written with asterisks in place of the "!"
        ' delimiters and no value.
        If (RawCoastDataUsed) Then
            Utils.AddLineTo(Chaine, "    GSHHS_F.B        input     ! GSHHSIN  = " & GetShortFileName(DataPointFileName) & "   !")
        Else
            Utils.AddLineTo(Chaine, "    GSHHS_F.B        input     * GSHHSIN  = *")
        End If
        Utils.AddLineTo(Chaine, "       Processed coastline polygons for")
        Utils.AddLineTo(Chaine, "        CTGPROC (Grid(BLN))")
        ' In raw mode the BLN file is an output, so its name is written as given; otherwise it
        ' must already exist as input and goes through GetShortFileName, which gives an empty name
        ' if the file cannot be found.
        If (RawCoastDataUsed) Then
            Utils.AddLineTo(Chaine, "    COAST.BLN        input or  ! COASTBLN = " & BLNFileName & " !")
            Utils.AddLineTo(Chaine, "                     output")
        Else
            Utils.AddLineTo(Chaine, "    COAST.BLN        input or  ! COASTBLN = " & GetShortFileName(BLNFileName) & " !")
            Utils.AddLineTo(Chaine, "                     output")
        End If
        Utils.AddLineTo(Chaine, "     --------------------------------------------------------------------------")
        Utils.AddLineTo(Chaine, " ")
        Utils.AddLineTo(Chaine, "     All file names will be converted to lower case if LCFILES = T")
        Utils.AddLineTo(Chaine, "     Otherwise, if LCFILES = F, file names will be converted to UPPER CASE")
        Utils.AddLineTo(Chaine, "     (LCFILES)                  Default: T      ! LCFILES = " & ConvBool(ConvertFileNameToLowerCase) & " !")
        Utils.AddLineTo(Chaine, "        T = lower case")
        Utils.AddLineTo(Chaine, "        F = UPPER CASE")
        Utils.AddLineTo(Chaine, " ")
        Utils.AddLineTo(Chaine, "     NOTE: file/path names can be up to 70 characters in length")
        Utils.AddLineTo(Chaine, "                PREV.DAT is used only if LPREV=T (Input Group 1)")
        Utils.AddLineTo(Chaine, " ")
        Utils.AddLineTo(Chaine, "  !END!")
        Utils.AddLineTo(Chaine, " ")
        Utils.AddLineTo(Chaine, " ")
        Utils.AddLineTo(Chaine, "-------------")
        Utils.AddLineTo(Chaine, "Subgroup (0b)")
        Utils.AddLineTo(Chaine, "-------------")
        Utils.AddLineTo(Chaine, " ")
        Utils.AddLineTo(Chaine, "     The following NDBF Land Use Data Files are processed.")
        Utils.AddLineTo(Chaine, "     Enter NDBF lines identifying the file name for each,")
        Utils.AddLineTo(Chaine, "     followed by a group terminator.  The type of data base")
        Utils.AddLineTo(Chaine, "     for each file is designated by the assignment name:")
        Utils.AddLineTo(Chaine, " ")
        Utils.AddLineTo(Chaine, "    (CTG)     designates USGS CTG (compressed)")
        Utils.AddLineTo(Chaine, "    (GEN)     designates Generic (no USGS translation is done)")
        Utils.AddLineTo(Chaine, "    (NZGEN)   designates New Zealand Generic")
        Utils.AddLineTo(Chaine, "    (GLAZNA)  designates USGS Global (Lambert Azimuthal) for North America")
        Utils.AddLineTo(Chaine, "    (GLAZSA)  designates USGS Global (Lambert Azimuthal) for South America")
        Utils.AddLineTo(Chaine, "    (GLAZEU)  designates USGS Global (Lambert Azimuthal) for Eurasia - Europe")
        Utils.AddLineTo(Chaine, "    (GLAZAS)  designates USGS Global (Lambert Azimuthal) for Eurasia - Asia")
        Utils.AddLineTo(Chaine, "    (GLAZAF)  designates USGS Global (Lambert Azimuthal) for Africa")
        Utils.AddLineTo(Chaine, "    (GLAZAP)  designates USGS Global (Lambert Azimuthal) for Australia-Pacific")
        Utils.AddLineTo(Chaine, "    (USGSLA)  designates USGS Lambert Azimuthal data (~1000m)")
        Utils.AddLineTo(Chaine, "    (NLCD92)  designates USGS NLCD 1992")
        Utils.AddLineTo(Chaine, "    (NLCDTF)  designates National Land Cover Dataset 1992 GeoTIFF")
        Utils.AddLineTo(Chaine, "    (NLCD01)  designates National Land Cover Dataset 2001 GeoTIFF")
        Utils.AddLineTo(Chaine, "    (GLC2K)   designates Global Land Cover 2000 GeoTIFF")
        Utils.AddLineTo(Chaine, "    (UMDGLC)  designates Univ. of Maryland Global Land Cover GeoTIFF")
        Utils.AddLineTo(Chaine, "    (MODIS)   designates Boston Univ. Modis Global Land Cover ")
        Utils.AddLineTo(Chaine, " ")
        ' One line per slot, numbered from 1, each with its own !END!; names are shortened through
        ' GetShortFileName, so a file that cannot be found is written with an empty name.
        For nbf = 0 To LandUseFileName.GetUpperBound(0)
            Utils.AddLineTo(Chaine, (nbf + 1).ToString & " !" & LandUseFileFormat(nbf) & " = " & GetShortFileName(LandUseFileName(nbf)) & " !" & "    !END!")
        Next
        Utils.AddLineTo(Chaine, " ")
        Utils.AddLineTo(Chaine, "--------------------------------------------------------------------------------")
        Utils.AddLineTo(Chaine, "     ")
        Utils.AddLineTo(Chaine, "INPUT GROUP: 1 -- Run control parameters")
        Utils.AddLineTo(Chaine, "--------------")
        Utils.AddLineTo(Chaine, " ")
        Utils.AddLineTo(Chaine, "     When multiple applications of CTGPROC are needed, the gridded land")
        Utils.AddLineTo(Chaine, "     use data file (LU.DAT) must be written in a continuation format rather")
        Utils.AddLineTo(Chaine, "     than in the fractional land use format expected by MAKEGEO.  This ")
        Utils.AddLineTo(Chaine, "     applies to all applications except the FINAL application, which must")
        Utils.AddLineTo(Chaine, "     be in the fractional land use format.  Furthermore, if the application")
        Utils.AddLineTo(Chaine, "     is not the first one in a series, then a PREVIOUS LU.DAT file must")
        Utils.AddLineTo(Chaine, "     be identified.  If GENERIC land use data base files are used, no other")
        Utils.AddLineTo(Chaine, "     database types can be combined with these unless the generic DB uses")
        Utils.AddLineTo(Chaine, "     the USGS classes.")
        Utils.AddLineTo(Chaine, " ")
        Utils.AddLineTo(Chaine, "     Is this the final run?")
        ' Only 0 writes T, the reverse of AssignVar's LFINAL branch.
        If OutputFileType = 0 Then
            Utils.AddLineTo(Chaine, "     (LFINAL)                   Default: T      ! LFINAL = T !")
        Else
            Utils.AddLineTo(Chaine, "     (LFINAL)                   Default: T      ! LFINAL = F !")
        End If
        Utils.AddLineTo(Chaine, "             T = LU.DAT file written in fractional land use format")
        Utils.AddLineTo(Chaine, "             F = LU.DAT file written in continuation format")
        Utils.AddLineTo(Chaine, "     ")
        Utils.AddLineTo(Chaine, "          Is a previous LU.DAT output file used to start this run?")
        Utils.AddLineTo(Chaine, "               (LPREV)                    Default: F      ! LPREV = " & ConvBool(PrevDatFileUsed) & "  !")
        Utils.AddLineTo(Chaine, "                  T = PREV.DAT file is used")
        Utils.AddLineTo(Chaine, "                  F = PREV.DAT file is NOT used")
        Utils.AddLineTo(Chaine, "           ")
        Utils.AddLineTo(Chaine, "          Control for distributing input land use within its cell to improve")
        Utils.AddLineTo(Chaine, "          the sampling density.  A mesh density greater than one is used to")
        Utils.AddLineTo(Chaine, "          split each input cell into a finer grid of cells.  A density of 2")
        Utils.AddLineTo(Chaine, "          creates 2 cells per side; 3 creates 3 cells per side.  The input")
        Utils.AddLineTo(Chaine, "          land use is assigned to the center of each of the new cells.")
        Utils.AddLineTo(Chaine, "          Specify a mesh density for CTG and USGS GLAZ file types:")
        ' Mesh densities, IOCEAN and ITHRESH are written as the stored text.
        Utils.AddLineTo(Chaine, "          (MESHCTG)                  Default=1       ! MESHCTG  = " & USGS_CTGValue & " !")
        Utils.AddLineTo(Chaine, "          (MESHGLAZ)                 Default=1       ! MESHGLAZ = " & USGS_GlobalValue & " !")
        Utils.AddLineTo(Chaine, "          ")
        Utils.AddLineTo(Chaine, "          The coordinates of the center of each input landuse cell, both")
        Utils.AddLineTo(Chaine, "          before and after applying the mesh density factor, can be written")
        Utils.AddLineTo(Chaine, "          to QA plot files named QACTG.DAT, QAGLAZ.DAT, and QAMESH.DAT.")
        Utils.AddLineTo(Chaine, "          These files can become very large for large domains.")
        Utils.AddLineTo(Chaine, "          Create QA plot files of land use data points?")
        Utils.AddLineTo(Chaine, "          (LQACELL)                  Default: F      ! LQACELL =  " & ConvBool(CreateCoordsPlotFile) & "  !")
        Utils.AddLineTo(Chaine, "            T = QA files are created")
        Utils.AddLineTo(Chaine, "            F = QA files are not created")
        Utils.AddLineTo(Chaine, "  ")
        Utils.AddLineTo(Chaine, "          Daily Snow Data Processing")
        Utils.AddLineTo(Chaine, "          ---------------------------")
        Utils.AddLineTo(Chaine, "          Snow grids of USA SNODAS daily snow data can be resolved for ")
        Utils.AddLineTo(Chaine, "          CALMET and LU grids, so that daily snow information can be used ")
        Utils.AddLineTo(Chaine, "          in MAKEGEO to create daily variable geo.dat.")
        Utils.AddLineTo(Chaine, "          ")
        Utils.AddLineTo(Chaine, "          Process snow grids?")
        Utils.AddLineTo(Chaine, "          (LSNOW)                   Default: F     ! LSNOW = " & ConvBool(SnowGridProcessed) & "  !")
        Utils.AddLineTo(Chaine, "          T = Process SNODAS snow data")
        Utils.AddLineTo(Chaine, "          F = Do not process SNODAS snow data")
        Utils.AddLineTo(Chaine, "          ")
        Utils.AddLineTo(Chaine, "  ")
        Utils.AddLineTo(Chaine, "          Marine Coastline Processing")
        Utils.AddLineTo(Chaine, "          ---------------------------")
        Utils.AddLineTo(Chaine, "          Land use data may be augmented with coastline information.  Coastline")
        Utils.AddLineTo(Chaine, "          data are used to determine whether a particular point lies offshore,")
        Utils.AddLineTo(Chaine, "          so that it may be given a marine (ocean) land use code.")
        Utils.AddLineTo(Chaine, "          ")
        Utils.AddLineTo(Chaine, "          Process coastline data?")
        Utils.AddLineTo(Chaine, "          (LCOAST)                   Default: F      ! LCOAST = " & ConvBool(CoastLineProcessed) & " !")
        Utils.AddLineTo(Chaine, "             T = Process coastline data")
        Utils.AddLineTo(Chaine, "             F = Do not process coastline data")
        Utils.AddLineTo(Chaine, "          ")
        Utils.AddLineTo(Chaine, "          Coastline processing method for points offshore may SWAP a land use")
        Utils.AddLineTo(Chaine, "          type as it is read from an input data file with the type for ocean,")
        Utils.AddLineTo(Chaine, "          and it may FILL empty marine cells at the end of a run with the")
        Utils.AddLineTo(Chaine, "          type for ocean.")
        Utils.AddLineTo(Chaine, "          ")
        Utils.AddLineTo(Chaine, "          (LMARSWAP)                 Default: F      ! LMARSWAP = " & ConvBool(LandUseTypeReplacedByMarine) & " !")
        Utils.AddLineTo(Chaine, "          (Used only if LCOAST=T)")
        Utils.AddLineTo(Chaine, "          T = Replace land use type read from data file with type IOCEAN")
        Utils.AddLineTo(Chaine, "          F = Use land use type read from data file")
        Utils.AddLineTo(Chaine, "          ")
        Utils.AddLineTo(Chaine, "          (LMARFILL)                 Default: T      ! LMARFILL = " & ConvBool(EmptyValueReplacedByMarine) & " !")
        Utils.AddLineTo(Chaine, "          (Used only if LCOAST=T and LFINAL=T)")
        Utils.AddLineTo(Chaine, "          T = Fill empty marine grid cells with land use type IOCEAN")
        Utils.AddLineTo(Chaine, "          F = Maintain empty grid cells")
        Utils.AddLineTo(Chaine, "          ")
        Utils.AddLineTo(Chaine, "          Marine land use type:")
        Utils.AddLineTo(Chaine, "          (Used only if LCOAST=T)")
        Utils.AddLineTo(Chaine, "          (IOCEAN)                   Default: 55     ! IOCEAN = " & MarineLandUseType & "  !")
        Utils.AddLineTo(Chaine, "          ")
        Utils.AddLineTo(Chaine, "          Read pre-processed coastline data (existing BLN file)?")
        Utils.AddLineTo(Chaine, "          (Used only if LCOAST=T)")
        ' Written as the inverse of RawCoastDataUsed, restoring the value AssignVar inverted on
        ' reading.
        Utils.AddLineTo(Chaine, "          (LBLNREAD)                 Default: F      ! LBLNREAD = " & ConvBool(Not RawCoastDataUsed) & "  !")
        Utils.AddLineTo(Chaine, "          T = Use pre-processed BLN coastline data")
        Utils.AddLineTo(Chaine, "          F = Process GSHHS coastline data and create BLN")
        Utils.AddLineTo(Chaine, "          ")
        Utils.AddLineTo(Chaine, "          ")
        Utils.AddLineTo(Chaine, "          Input(Datum - Region)")
        Utils.AddLineTo(Chaine, "          ------------------")
        Utils.AddLineTo(Chaine, "          The Datum-Region for coordinates in the input LULC Data File may be")
        Utils.AddLineTo(Chaine, "          identified in the header records of the file.  Check the file documentation")
        Utils.AddLineTo(Chaine, "          and change these defaults as needed.  The list of Datum-Regions with")
        Utils.AddLineTo(Chaine, "          official transformation parameters is provided by the National Imagery and")
        Utils.AddLineTo(Chaine, "          and Mapping Agency (NIMA).")
        Utils.AddLineTo(Chaine, "          ")
        Utils.AddLineTo(Chaine, "          Datum-region for input LULC Data File coordinates")
        Utils.AddLineTo(Chaine, "          ")
        ' These datum-region lines are fixed text: Read accepts the keys and keeps nothing, so
        ' edited values do not survive a Read and Save cycle.
        Utils.AddLineTo(Chaine, "          (DCTG)                     Default: NAS-C     ! DCTG     = NAS-C  !")
        Utils.AddLineTo(Chaine, "          for LULC = 1: USGS CTG (compressed)")
        Utils.AddLineTo(Chaine, "")
        Utils.AddLineTo(Chaine, "          (DUSGSLA)                  Default: ESR-S     ! DUSGSLA  = ESR-S  !")
        Utils.AddLineTo(Chaine, "          for LULC = 2: USGS Global (Lambert Azimuthal)")
        Utils.AddLineTo(Chaine, "")
        Utils.AddLineTo(Chaine, "          (DNZGEN)                   Default: WGS-84    ! DNZGEN   = WGS-84 !")
        Utils.AddLineTo(Chaine, "          for LULC = 3: New Zealand Generic")
        Utils.AddLineTo(Chaine, "")
        Utils.AddLineTo(Chaine, "          (DNLCD)                    Default: NAR-C     ! DNLCD    = NAR-C  !")
        Utils.AddLineTo(Chaine, "          for LULC = 4,5, or 6: National Land Cover Dataset")
        Utils.AddLineTo(Chaine, "")
        Utils.AddLineTo(Chaine, "          (DGLC2K)                   Default: WGS-84    ! DGLC2K   = WGS-84 !")
        Utils.AddLineTo(Chaine, "          for LULC = 8: Global Land Cover 2000")
        Utils.AddLineTo(Chaine, "")
        Utils.AddLineTo(Chaine, "          (DUMDGLC)                  Default: WGS-84    ! DUMDGLC  = WGS-84 !")
        Utils.AddLineTo(Chaine, "          for LULC = 9: Global Land Cover 2000")
        Utils.AddLineTo(Chaine, "")
        Utils.AddLineTo(Chaine, "          (DMODIS)                   Default: ESR-R     ! DMODIS   = ESR-R  !")
        Utils.AddLineTo(Chaine, "          for LULC = 10: Global Land Cover 2001")
        Utils.AddLineTo(Chaine, "")
        Utils.AddLineTo(Chaine, "          Note: the input Datum-Region for LULC = 11, the GENERIC format, has")
        Utils.AddLineTo(Chaine, "                no default, and is provided in the header of the file")
        Utils.AddLineTo(Chaine, "          ")
        Utils.AddLineTo(Chaine, "          QA threshold (% of average number of data points/grid cell)")
        Utils.AddLineTo(Chaine, "          for reporting cells with poor data coverage")
        Utils.AddLineTo(Chaine, "          (ITHRESH)                  Default: 75     ! ITHRESH = " & DataPercentageThreshold & " !")
        Utils.AddLineTo(Chaine, "          ")
        Utils.AddLineTo(Chaine, "          !END! ")
        Utils.AddLineTo(Chaine, "          ")
        Utils.AddLineTo(Chaine, "  --------------------------------------------------------------------------------")
        Utils.AddLineTo(Chaine, "  ")
        Utils.AddLineTo(Chaine, "INPUT GROUP: 2 -- Map Projection and Grid Information for Output")
        Utils.AddLineTo(Chaine, "--------------")
        Utils.AddLineTo(Chaine, "  ")
        Utils.AddLineTo(Chaine, "     Projection")
        Utils.AddLineTo(Chaine, "     ----------")
        Utils.AddLineTo(Chaine, "     ")
        Utils.AddLineTo(Chaine, "     Map projection for all X,Y (km)")
        Utils.AddLineTo(Chaine, "     (PMAP)                     Default: UTM    ! PMAP = " & Grid.ProjectionType & "  !")
        Utils.AddLineTo(Chaine, "     ")
        Utils.AddLineTo(Chaine, "         UTM :  Universal Transverse Mercator")
        Utils.AddLineTo(Chaine, "         TTM :  Tangential Transverse Mercator")
        Utils.AddLineTo(Chaine, "         LCC :  Lambert Conformal Conic")
        Utils.AddLineTo(Chaine, "         PS  :  Polar(Stereographic)")
        Utils.AddLineTo(Chaine, "         EM  :  Equatorial(Mercator)")
        Utils.AddLineTo(Chaine, "         LAZA:  Lambert Azimuthal Equal Area")
        Utils.AddLineTo(Chaine, "         ")
        Utils.AddLineTo(Chaine, "         False Easting and Northing (km) at the projection origin")
        Utils.AddLineTo(Chaine, "         (Used only if PMAP= TTM, LCC, or LAZA)")
        ' A projection type outside TTM, LCC and LAZA leaves ox and oy at 0.
        Select Case (Grid.ProjectionType)
            Case "TTM"
                ox = Grid.TTMFEast
                oy = Grid.TTMFNorth
            Case "LCC"
                ox = Grid.LCCFEast
                oy = Grid.LCCFNorth
            Case "LAZA"
                ox = Grid.LAZAFEast
                oy = Grid.LAZAFNorth

        End Select
        Utils.AddLineTo(Chaine, "         (FEAST)                    Default=0.0     ! FEAST  = " & ox & " !")
        Utils.AddLineTo(Chaine, "         (FNORTH)                   Default=0.0     ! FNORTH = " & oy & " !")
        Utils.AddLineTo(Chaine, " ")
        Utils.AddLineTo(Chaine, "         UTM zone (1 to 60)")
        Utils.AddLineTo(Chaine, "                 (Used only if PMAP=UTM)")
        ' UTM zone and hemisphere are written for every projection type.
        Utils.AddLineTo(Chaine, "             (IUTMZN)                   No Default      ! IUTMZN = " & Grid.UTMZone & " !")
        Utils.AddLineTo(Chaine, "  ")
        Utils.AddLineTo(Chaine, "         Hemisphere for UTM projection?")
        Utils.AddLineTo(Chaine, "         (Used only if PMAP=UTM)")
        Utils.AddLineTo(Chaine, "         (UTMHEM)                   Default: N      ! UTMHEM = " & Grid.Hemisphere & " !")
        Utils.AddLineTo(Chaine, "             N   :  Northern hemisphere projection")
        Utils.AddLineTo(Chaine, "             S   :  Southern hemisphere projection")
        Utils.AddLineTo(Chaine, "         ")
        Utils.AddLineTo(Chaine, "         Latitude and Longitude (decimal degrees) of projection origin")
        Utils.AddLineTo(Chaine, "         (Used only if PMAP= TTM, LCC, PS, EM, or LAZA)")
        ' For UTM no case matches, so RLAT0 and RLON0 are written from ox and oy as the first
        ' block left them, both 0.
        Select Case (Grid.ProjectionType)
            Case "TTM"
                ox = Grid.TTMRlat0
                oy = Grid.TTMRLon0

            Case "LCC"
                ox = Grid.LCCRLat0
                oy = Grid.LCCRLon0


            Case "PS"
                ox = Grid.PSRlat0
                oy = Grid.PSRLon0
            Case "EM"
                ox = Grid.EMRLat0
                oy = Grid.EMRLon0

            Case "LAZA"
                ox = Grid.LAZARLat0
                oy = Grid.LAZARLon0
        End Select
        Utils.AddLineTo(Chaine, "         (RLAT0)                    No Default      ! RLAT0 = " & Utils.ConvLatDblToString(ox) & " !")
        Utils.AddLineTo(Chaine, "         (RLON0)                    No Default      ! RLON0 = " & Utils.ConvLonDblToString(oy) & "  !")
        Utils.AddLineTo(Chaine, "         ")
        Utils.AddLineTo(Chaine, "         TTM :  RLON0 identifies central (true N/S) meridian of projection")
        Utils.AddLineTo(Chaine, "                RLAT0 selected for convenience")
        Utils.AddLineTo(Chaine, "         LCC :  RLON0 identifies central (true N/S) meridian of projection")
        Utils.AddLineTo(Chaine, "                RLAT0 selected for convenience")
        Utils.AddLineTo(Chaine, "         PS  :  RLON0 identifies central (grid N/S) meridian of projection")
        Utils.AddLineTo(Chaine, "                RLAT0 selected for convenience")
        Utils.AddLineTo(Chaine, "         EM  :  RLON0 identifies central meridian of projection")
        Utils.AddLineTo(Chaine, "                RLAT0 is REPLACED by 0.0N (Equator)")
        Utils.AddLineTo(Chaine, "         LAZA:  RLON0 identifies longitude of tangent-point of mapping plane")
        Utils.AddLineTo(Chaine, "                RLAT0 identifies latitude of tangent-point of mapping plane")
        Utils.AddLineTo(Chaine, "         ")
        Utils.AddLineTo(Chaine, "         ")
        Utils.AddLineTo(Chaine, "         Matching parallel(s) of latitude (decimal degrees) for projection")
        Utils.AddLineTo(Chaine, "         (Used only if PMAP= LCC or PS)")
        ' For TTM, EM and LAZA no case matches here, so RLAT1 and RLAT2 are written from the RLAT0
        ' and RLON0 values still in ox and oy, the second one passed through the latitude
        ' formatter.
        Select Case (Grid.ProjectionType)
            Case "LCC"
                ox = Grid.LCCRLat1
                oy = Grid.LCCRLat2

            Case "PS"
                ox = Grid.PSRLat1
                ' PS writes PSRLat1 as both RLAT1 and RLAT2.
                oy = Grid.PSRLat1
        End Select
        Utils.AddLineTo(Chaine, "         (RLAT1)                    No Default      ! RLAT1 = " & Utils.ConvLatDblToString(ox) & " !")
        Utils.AddLineTo(Chaine, "         (RLAT2)                    No Default      ! RLAT2 = " & Utils.ConvLatDblToString(oy) & " !")
        Utils.AddLineTo(Chaine, "         ")
        Utils.AddLineTo(Chaine, "         LCC :  Projection cone slices through Earth's surface at RLAT1 and RLAT2")
        Utils.AddLineTo(Chaine, "         PS  :  Projection plane slices through Earth at RLAT1")
        Utils.AddLineTo(Chaine, "                (RLAT2 is not used)")
        Utils.AddLineTo(Chaine, "         ")
        Utils.AddLineTo(Chaine, "         ----------")
        Utils.AddLineTo(Chaine, "         Note:  Latitudes and longitudes should be positive, and include a")
        Utils.AddLineTo(Chaine, "                letter N,S,E, or W indicating north or south latitude, and")
        Utils.AddLineTo(Chaine, "                east or west longitude.  For example,")
        Utils.AddLineTo(Chaine, "                35.9  N Latitude  =  35.9N")
        Utils.AddLineTo(Chaine, "                118.7 E Longitude = 118.7E")
        Utils.AddLineTo(Chaine, "         ")
        Utils.AddLineTo(Chaine, "         ")
        Utils.AddLineTo(Chaine, "         Output Datum-Region")
        Utils.AddLineTo(Chaine, "         -------------------")
        Utils.AddLineTo(Chaine, "         ")
        Utils.AddLineTo(Chaine, "         The Datum-Region for the output coordinates is identified by a character")
        Utils.AddLineTo(Chaine, "         string.  Many mapping products currently available use the model of the")
        Utils.AddLineTo(Chaine, "         Earth known as the World Geodetic System 1984 (WGS-84).  Other local")
        Utils.AddLineTo(Chaine, "         models may be in use, and their selection in CTGPROC will make its output")
        Utils.AddLineTo(Chaine, "         consistent with local mapping products.  The list of Datum-Regions with")
        Utils.AddLineTo(Chaine, "         official transformation parameters is provided by the National Imagery")
        Utils.AddLineTo(Chaine, "         and Mapping Agency (NIMA).")
        Utils.AddLineTo(Chaine, "         ")
        Utils.AddLineTo(Chaine, "         Datum-region for output coordinates")
        ' Datum, reference point, grid size and spacing are written as Grid holds them, for every
        ' projection type.
        Utils.AddLineTo(Chaine, "         (DATUM)                    Default: WGS-84    ! DATUM = " & Grid.DatumCode & "  !")
        Utils.AddLineTo(Chaine, "         ")
        Utils.AddLineTo(Chaine, "         ")
        Utils.AddLineTo(Chaine, "         Grid")
        Utils.AddLineTo(Chaine, "         ----")
        Utils.AddLineTo(Chaine, "         ")
        Utils.AddLineTo(Chaine, "         Reference point coordinates X,Y (km) for grid")
        Utils.AddLineTo(Chaine, "         where(X Is Easting, Y Is Northing)")
        Utils.AddLineTo(Chaine, "         (XREFKM)                   No Default      ! XREFKM = " & Grid.RefX & "  !")
        Utils.AddLineTo(Chaine, "         (YREFKM)                   No Default      ! YREFKM = " & Grid.RefY & " !")
        Utils.AddLineTo(Chaine, "         ")
        Utils.AddLineTo(Chaine, "         Cartesian grid definition")
        Utils.AddLineTo(Chaine, "         (Used only if IGRID=1,2)")
        Utils.AddLineTo(Chaine, "         No. X grid cells (NX)      No default      ! NX = " & Grid.NX & " !")
        Utils.AddLineTo(Chaine, "         No. Y grid cells (NY)      No default      ! NY = " & Grid.NY & "  !")
        Utils.AddLineTo(Chaine, "         Grid Spacing (km)(DGRIDKM) No default      ! DGRIDKM = " & Grid.Resolution & " !")
        Utils.AddLineTo(Chaine, "         ")
        Utils.AddLineTo(Chaine, "         ")
        Utils.AddLineTo(Chaine, "!END!")
        Utils.AddLineTo(Chaine, "         ")
        Utils.AddLineTo(Chaine, "--------------------------------------------------------------------------------")
        Utils.AddLineTo(Chaine, "NIMA Datum-Regions  (Documentation Section)")
        Utils.AddLineTo(Chaine, "--------------------------------------------------------------------------------")
        Utils.AddLineTo(Chaine, "WGS-84    WGS-84 Reference Ellipsoid and Geoid, Global coverage (WGS84)")
        Utils.AddLineTo(Chaine, "NAS-C     NORTH AMERICAN 1927 Clarke 1866 Spheroid, MEAN FOR CONUS (NAD27)")
        Utils.AddLineTo(Chaine, "NAR-C     NORTH AMERICAN 1983 GRS 80 Spheroid, MEAN FOR CONUS (NAD83)")
        Utils.AddLineTo(Chaine, "NWS-84    NWS 6370KM Radius, Sphere")
        Utils.AddLineTo(Chaine, "ESR-S     ESRI REFERENCE 6371KM Radius, Sphere")
        Utils.AddLineTo(Chaine, " ")
        Dim e As Exception
        Try
            ' File.WriteAllText creates the file or replaces its whole content.
            File.WriteAllText(filename, Chaine)
        Catch e
            ' Only the exception message is shown; the Sub returns normally.
            MsgBox(e.Message, MsgBoxStyle.OkOnly)
        End Try
        ' Restored after both a successful and a failed write, since the Try absorbs the write
        ' error.
        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    ' Get FileFormat from  Type (Type) Path\filename 
    Function GetFileFormat(s As String) As String
        Dim ret() As String = Split(s, ")")
        ret(0) = ret(0).Replace("(", "")
        Return Trim(ret(0))
    End Function

    ''' <summary>
    ''' Looks for the file under WorkingDirectory first and then at the path as given, and returns
    ''' the short form that Utils.GetShortPathName produces for whichever exists first. An empty
    ''' string means neither path held a file, and Save then writes an empty value. Each successful
    ''' branch calls GetShortPathName twice, once to test and once to return.
    ''' </summary>
    Private Function GetShortFileName(ByVal FileName As String) As String
        If File.Exists(Utils.GetShortPathName(WorkingDirectory & "\" & FileName,
             Utils.DirectoryPathLength.WindowsXP)) Then
            Return Utils.GetShortPathName(WorkingDirectory & "\" & FileName, Utils.DirectoryPathLength.WindowsXP)
        ElseIf File.Exists(Utils.GetShortPathName(FileName, Utils.DirectoryPathLength.WindowsXP)) Then
            Return Utils.GetShortPathName(FileName, Utils.DirectoryPathLength.WindowsXP)
        Else
            Return ""
        End If

    End Function
    ''' <summary>
    ''' With no WorkDir the name is joined to WorkingDirectory with a backslash; a supplied WorkDir
    ''' is joined without one, so it must end in "\": "C:\data\" with "lu.dat" tests C:\data\lu.dat,
    ''' while "C:\data" would test C:\datalu.dat.
    ''' </summary>
    Public Function IsFileWithRelPathExist(FileName As String, Optional WorkDir As String = "") As Boolean
        If WorkDir = "" Then
            Return File.Exists(WorkingDirectory & "\" & FileName)
        Else
            Return File.Exists(WorkDir & FileName)
        End If

    End Function

End Class
