' Holds every setting of a POSTUTIL control file and moves it between that file and the program.
' Initialise fills defaults, taking the working directory, executable, parameter file and editor
' from a ConfigFileInfo. Read starts from those defaults and passes each keyword to
' AssignPostUtilVar, whose private counters fill arrays sized by earlier count keywords, so the
' keywords must arrive in the order Save writes them. Save rebuilds the whole file from the public
' fields, writing each count before the list it sizes. UpdateCALPROConfig writes the directory and
' both paths back through the configuration copy.
Imports System.IO
Public Class PostUtilInfo

#Region "Public Fields"



    ''' <summary>
    ''' Indexes 0 to 2 hold the three title lines that open the control file; Initialise clears
    ''' them, Read copies the first three file lines into them and Save writes them first.
    ''' </summary>
    Public ProjectTitle(3) As String

    'Input group 1
    '-------General run control parameters---------
    Public ProcStartDate As Date
    ''' <summary>
    ''' Read derives the end as the start plus ProcPeriodLength hours, so ProcEndDate and
    ''' ProcEndHour follow from the start fields and the period; Save writes only the start and the
    ''' period.
    ''' </summary>
    Public ProcEndDate As Date
    ''' <summary>
    ''' Set from today's day of year by Initialise, which Read also calls, so after a Read they
    ''' still reflect today and not the file's dates.
    ''' </summary>
    Public JulianDayStart As Integer
    Public JulianDayEnd As Integer
    ''' <summary>
    ''' Hour of day as DateTime.Hour gives it, 0 to 23; the control file holds a start hour one
    ''' later, which Save adds and Read takes off.
    ''' </summary>
    Public ProcStartHour As Integer
    Public ProcEndHour As Integer
    ''' <summary>
    ''' Written as NPER and added as whole hours to the start in Read; a period of zero makes the
    ''' end equal the start.
    ''' </summary>
    Public ProcPeriodLength As Integer 'In hours for this one

    'Subgroup 0a ------ Input and Output Files------
    Public CalpuffFilesName() As String 'array is CalpuffFilesResults
    ''' <summary>
    ''' Sized by NMET only when METFM is 0 and filled in order by UTLMET lines; Save treats the list
    ''' as empty when its first name is empty.
    ''' </summary>
    Public CalmetFilesName() As String 'array is CalmetFilesResults

    ''' <summary>
    ''' A single name, since NMET sizes no array for METFM 1; Save chooses METFM 1 when this is
    ''' non-empty and no CALMET name is set.
    ''' </summary>
    Public Met1dFilesName As String
    ''' <summary>
    ''' The three 2-D lists are sized together by NMET when METFM is 2 and filled by M2DRHU, M2DTMP
    ''' and M2DRHO lines, each with its own counter; Save loops over the relative humidity length
    ''' for all three, so the other two must be at least that long.
    ''' </summary>
    Public RelHumFilesName() As String 'array is Calmet2DRelFilesResults
    Public TemperatureFilesName() As String 'array is Calmet2DTmpFilesResults
    Public AirDensityFilesName() As String 'array is Calmet2DRhoFilesResults
    ''' <summary>
    ''' Written as an active BCKGALM entry only when BackgroundandConcentrationfileOption or
    ''' ConcentrationFileAloneOption is set (NH3TYP 2 or 4); otherwise a placeholder line is written
    ''' and this value is not saved.
    ''' </summary>
    Public BackgroundConcentrationFile As String
    ''' <summary>
    ''' Initialise places it in the working directory under a fixed name; a UTLLST keyword replaces
    ''' it on reading.
    ''' </summary>
    Public ListOutputFile As String 'POSTUTIL.LST
    Public DataOutputFile As String 'MODEL.DAT
    ''' <summary>
    ''' One flag per CalpuffFilesName entry, resized to that length by NSCALED and set True by the
    ''' MODDAT lines of subgroup 2d; Save writes a 2d block for each True entry and takes factor
    ''' rows in the same order.
    ''' </summary>
    Public CalpuffFilesToBeScaledList() As Boolean
    'Subgoup 0b------ Input and Output Files------
    Public CalpuffFilesToBeScaled As Integer

    'Input Group 0
    Public ConvertFileNameToLowerCase As Boolean
    ''' <summary>
    ''' Stored in the file as MDUPLCT, where only 0 and 1 are accepted on reading.
    ''' </summary>
    Public StopRunIfDuplicates As Boolean
    'Input group 1
    '------- Ammonia-Limiting Method Option ---------
    Public ProcessAmonia As Boolean
    ''' <summary>
    ''' MEQPHASE value; Initialise sets 1 and Read accepts only 1 or 2.
    ''' </summary>
    Public GasPartModel As Integer
    ''' <summary>
    ''' Kept without a trailing backslash, so joining it to a file name with one backslash gives a
    ''' single separator.
    ''' </summary>
    Public WorkingDirectory As String

    Public PostutilControlFile As String
    ''' <summary>
    ''' Set by Initialise and handed back to Initialise by Read; UpdateCALPROConfig writes the
    ''' current paths through it.
    ''' </summary>
    Public ConfigFileCopy As ConfigFileInfo
    Public ExecutableFile As String
    Public ParameterFile As String
    Public TextEditor As String
    Public ParamsEdited As Boolean
    Public ErrorCheckerEnabled(2) As Boolean

    'Subgroup 2a,2b,2c
    Public InputSpecies() As String
    ''' <summary>
    ''' Sized by NSPECOUT and filled in order by ASPECO lines; Save writes its length as NSPECOUT
    ''' and one ASPECO line per entry.
    ''' </summary>
    Public WrittenOutSpecies() As String
    ''' <summary>
    ''' Sized by NSPECCMP and filled by CSPECCMP lines; the last name read also picks the row that
    ''' following factor lines fill.
    ''' </summary>
    Public ComputedSpeciesNames() As String 'array is NameOfComputedSpecies
    ''' <summary>
    ''' One row per computed species and one column per input species in InputSpecies order; Read
    ''' sizes the columns from InputSpecies.Length, so NSPECINP must be read before NSPECCMP.
    ''' </summary>
    Public ComputedSpeciesFactors(,) As Double
    ''' <summary>
    ''' Indexed by scaled-file row, input species, then 0 for factor A and 1 for factor B, as in x'
    ''' = Ax+B in the saved file. After Read the rows follow the order of flagged files in
    ''' CalpuffFilesName, not the order they were listed in subgroup 2d.
    ''' </summary>
    Public CalpuffFileSpeciesScalingFactors(,,) As Double
    'Subgroup 2a
    'All combined sources
    Public AllCombinedSourcesOption As Boolean
    'At least one source
    Public OneSourceOption As Boolean
    'ALM application in ONE STEP
    Public ALMApplicationOption As Boolean
    'SOURCE OF AMMONIA
    Public MonthlyGaseousNH3(11) As Double 'array is MonthlyGaseousAmmoniaValues
    ''' <summary>
    ''' Twelve monthly values with index 0 as the first month, as the saved file text states; -999
    ''' in index 0 marks the list as unset both for Save and for setting TotalNH3Selected.
    ''' </summary>
    Public MonthlyTotalNH3(11) As Double 'array is MonthlyTotalAmmoniaValues
    ''' <summary>
    ''' Set True only after reading a BCKTNH3 whose first month is not -999; with a monthly NH3TYP
    ''' option, Save then writes BCKTNH3 and leaves BCKNH3 out.
    ''' </summary>
    Public TotalNH3Selected As Boolean

    'No background will be used.
    Public NoBackgroundUsedOption As Boolean
    'NH3 Monthly averaged background (BCKNH3) listed below will be added 
    'NH3 from background concentration file BCKGALM
    Public BackgroundandConcentrationfileOption As Boolean
    'NH3 from concentration files listed in Subgroup (2a&2b) 
    Public ConcentrationFileAloneOption As Boolean
    'will be used as Monthly averaged background (BCKNH3) listed below will be added
    Public MonthlyaveragedAndFileConcentrationOption As Boolean
    'NH3 Monthly averaged background (BCKNH3) listed below will be added 
    Public MonthlyAverageConcentrationAloneOption As Boolean

    ''' <summary>
    ''' Kept as the text read from ILAYER, checked only for being numeric, and written back
    ''' unchanged; Initialise sets it to "0".
    ''' </summary>
    Public LayerIndexModelled As String
#End Region

#Region "Private Fields"
    ''' <summary>
    ''' Last METFM value read; NMET uses it to choose which file lists to size, so METFM must come
    ''' before NMET. Read resets it to 0, so a file with no METFM sizes the CALMET list.
    ''' </summary>
    Private MetType As Integer
    Private MetFilesCount As Integer
    ''' <summary>
    ''' IndexCount and the next three counters are the next free slots of CalmetFilesName and the
    ''' three 2-D lists; each matching line writes at its counter, then moves it on by one.
    ''' </summary>
    Private IndexCount As Integer
    Private IndexRelHumCount As Integer
    Private IndexTempCount As Integer
    Private IndexAirCount As Integer
    ''' <summary>
    ''' Counts MODDAT lines stored as names; once it reaches the length set by NFILES, further
    ''' MODDAT lines are taken as subgroup 2d file selections instead.
    ''' </summary>
    Private IndexCalpuffFilesCount As Integer
    ''' <summary>
    ''' Next free slots for ASPECI, ASPECO and CSPECCMP lines; IndexComputedSpeciesCount minus one
    ''' is also the computed-species row that factor lines fill.
    ''' </summary>
    Private IndexInputSpeciesCount As Integer
    Private IndexWrittenOutSpeciesCount As Integer
    Private IndexComputedSpeciesCount As Integer
    ''' <summary>
    ''' Number of subgroup 2d files matched so far. While it is zero, unrecognised keywords are read
    ''' as computed-species factors; after that, as A,B scaling pairs for row IndexScaledFile - 1.
    ''' </summary>
    Private IndexScaledFile As Integer
    ''' <summary>
    ''' For each matched 2d file in reading order, its position in CalpuffFilesName; Read ranks
    ''' these positions to put the factor rows in file-list order.
    ''' </summary>
    Private IndexCalpuffFileScaled() As Integer
    ''' <summary>
    ''' ISYR, ISMO and ISDY as read; Read builds the start date from them once every keyword is in.
    ''' Read does not reset them.
    ''' </summary>
    Private StartYear As Integer
    Private StartMonth As Integer
    Private StartDay As Integer
#End Region

#Region "Public Methods"
    ''' <summary>
    ''' Sets every public field to its default and resolves paths from configFile. The executable
    ''' and parameter file come from the POSTUTIL_EXE and POSTUTIL_PARAM entries when those files
    ''' exist, then from fixed names in the application directory, else empty. Lists become
    ''' zero-length arrays so that Save's loops write nothing for them, and the monthly NH3 values
    ''' get the -999 marker. The private counters and date parts are left as they are.
    ''' </summary>
    Public Sub Initialise(ByVal configFile As ConfigFileInfo)

        Dim ExeDirectory As String
        Dim i As Integer

        ExeDirectory = My.Application.Info.DirectoryPath

        ParamsEdited = False
        PostutilControlFile = "Untitled"

        ConfigFileCopy = configFile
        For i = 0 To 2
            ErrorCheckerEnabled(i) = True
        Next i

        ' An empty WorkDir falls back to the application directory.
        If configFile.WorkDir <> "" Then
            WorkingDirectory = configFile.WorkDir
        Else
            WorkingDirectory = ExeDirectory
        End If
        ' Removes one trailing backslash; the list file path built below and UpdateCALPROConfig
        ' both use the shortened value.
        If Right(Trim(WorkingDirectory), 1) = "\" Then
            WorkingDirectory = Left(Trim(WorkingDirectory), Len(WorkingDirectory) - 1)
        End If

        ' File.Exists is False for an empty or non-existent path, so an entry that names no
        ' existing file goes on to the fallback in the application directory.
        If File.Exists(configFile.Find("POSTUTIL_EXE")) Then
            ExecutableFile = configFile.Find("POSTUTIL_EXE")
        Else
            If File.Exists(ExeDirectory & "\postutill.exe") Then
                ExecutableFile = ExeDirectory & "\postutill.exe"
            Else
                ExecutableFile = ""
            End If
        End If

        If File.Exists(configFile.Find("POSTUTIL_PARAM")) Then
            ParameterFile = configFile.Find("POSTUTIL_PARAM")
        Else
            If File.Exists(ExeDirectory & "\paramsl.utl") Then
                ParameterFile = ExeDirectory & "\paramsl.utl"
            Else
                ParameterFile = ""
            End If
        End If

        If WorkingDirectory <> "" Then
            ListOutputFile = WorkingDirectory & "\" & "postutil.lst"
        Else
            ListOutputFile = ExeDirectory & "\" & "postutil.lst"
        End If
        DataOutputFile = ""
        TextEditor = configFile.TxtEditor
        '----------------------------------------------------------------------------
        ' Project title of three lines describing the application (Up to 80 characters each)
        '----------------------------------------------------------------------------
        For i = 0 To 2
            ProjectTitle(i) = ""
        Next i

        ' Start and end both default to today at hour 0 with a zero-hour period.
        ProcStartDate = Date.Today
        ProcEndDate = Date.Today
        JulianDayStart = ProcStartDate.DayOfYear
        JulianDayEnd = ProcEndDate.DayOfYear
        ProcStartHour = 0
        ProcEndHour = 0
        ProcPeriodLength = 0

        ' ReDim Preserve with an upper bound of -1 gives each list a zero-length array rather than
        ' Nothing, so the .Length reads in Save and AssignPostUtilVar return 0.
        ReDim Preserve CalpuffFilesName(-1)
        ReDim Preserve CalpuffFilesToBeScaledList(-1)

        ReDim Preserve CalmetFilesName(-1)
        ReDim Preserve RelHumFilesName(-1)
        ReDim Preserve TemperatureFilesName(-1)
        ReDim Preserve AirDensityFilesName(-1)
        BackgroundConcentrationFile = ""
        Met1dFilesName = ""
        CalpuffFilesToBeScaled = 0
        ConvertFileNameToLowerCase = False

        StopRunIfDuplicates = False
        ProcessAmonia = False
        GasPartModel = 1

        ReDim Preserve InputSpecies(-1)
        ReDim Preserve WrittenOutSpecies(-1)
        ReDim Preserve ComputedSpeciesNames(-1)
        ' The two factor arrays get one element in each dimension; the NSPECCMP and NSCALED
        ' keywords resize them during Read.
        ReDim ComputedSpeciesFactors(0, 0)
        ReDim CalpuffFileSpeciesScalingFactors(0, 0, 0)
        AllCombinedSourcesOption = False
        OneSourceOption = False
        ALMApplicationOption = False
        ' NH3TYP 0 is the default, so exactly one of the five ammonia-source flags is True, and
        ' Save writes NH3TYP = 0 from it.
        NoBackgroundUsedOption = True
        BackgroundandConcentrationfileOption = False
        ConcentrationFileAloneOption = False
        MonthlyaveragedAndFileConcentrationOption = False
        MonthlyAverageConcentrationAloneOption = False
        TotalNH3Selected = False
        LayerIndexModelled = "0"
        ' -999 is the unset marker that Save and the BCKTNH3 case test in index 0.
        For i = 0 To 11
            MonthlyGaseousNH3(i) = -999
            MonthlyTotalNH3(i) = -999
        Next i
    End Sub

    ''' <summary>
    ''' Copies the working directory, executable path and parameter path into ConfigFileCopy and
    ''' asks it to write. Returns False after a message box when IsWriteOk is False, showing the
    ''' copy's own ErrorMessage when it has one. Initialise must have run first, since
    ''' ConfigFileCopy is set only there.
    ''' </summary>
    Public Function UpdateCALPROConfig() As Boolean
        ConfigFileCopy.WorkDir = WorkingDirectory
        ConfigFileCopy.Replace("POSTUTIL_EXE", ExecutableFile)
        ConfigFileCopy.Replace("POSTUTIL_PARAM", ParameterFile)
        ConfigFileCopy.Update()
        If ConfigFileCopy.IsWriteOk = False Then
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
    ''' Reads a control file in the layout Save writes: the three title lines, then every keyword
    ''' through AssignPostUtilVar, from the defaults of Initialise (the executable, parameter file
    ''' and editor are kept). Save writes the start hour plus one, so one hour is taken off, and
    ''' the end is NPER hours after the start. Returns False when a value can't be used.
    ''' </summary>
    Public Function Read(ByVal FileName As String) As Boolean
        Dim Lines() As String
        Dim i As Integer
        Dim Exe As String
        Dim Param As String
        Dim Editor As String
        Dim StartTime As Date

        ' Initialise recomputes these three from the configuration, so they are saved here and
        ' restored after it to keep the values the user already chose.
        Exe = ExecutableFile
        Param = ParameterFile
        Editor = TextEditor
        Initialise(ConfigFileCopy)
        ExecutableFile = Exe
        ParameterFile = Param
        TextEditor = Editor
        ' AssignPostUtilVar fills arrays at these counters and expects them to start at zero;
        ' without this reset a second Read on the same instance would carry on from the previous
        ' file's counts.
        MetType = 0
        IndexCount = 0
        IndexRelHumCount = 0
        IndexTempCount = 0
        IndexAirCount = 0
        IndexCalpuffFilesCount = 0
        IndexInputSpeciesCount = 0
        IndexWrittenOutSpeciesCount = 0
        IndexComputedSpeciesCount = 0
        IndexScaledFile = 0
        ' Line feeds are removed and the text is split at carriage returns, so CRLF and CR-only
        ' endings each give one element per line; elements 0 to 2 are the title.
        Lines = File.ReadAllText(FileName).Replace(vbLf, "").Split(CChar(vbCr))
        For i = 0 To 2
            ProjectTitle(i) = Lines(i)
        Next i
        ' Keyword lines start at element 3. A False from ReadKeywords returns False at once,
        ' before the row reordering and date conversion below.
        If Not ReadKeywords(Lines, 3, FileName, AddressOf AssignPostUtilVar, False) Then Return False
        ' The factor rows were read in subgroup 2d order. Save and the dialogs take them in
        ' CalpuffFilesName order, so each row moves to its file's place in that order.
        Dim Factors(,,) As Double = CType(CalpuffFileSpeciesScalingFactors.Clone(), Double(,,))
        For i = 0 To IndexScaledFile - 1
            ' Row is the rank of this file's position among all matched positions. Example:
            ' subgroup 2d names the files at positions 3 then 1, so IndexCalpuffFileScaled holds
            ' {3, 1}; entry 0 has one smaller position and moves to row 1, while entry 1 has none
            ' and moves to row 0.
            Dim Row As Integer = 0
            For k As Integer = 0 To IndexScaledFile - 1
                If IndexCalpuffFileScaled(k) < IndexCalpuffFileScaled(i) Then Row += 1
            Next k
            ' The third dimension has only the two slots, A and B, that NSCALED gives it.
            For j As Integer = 0 To Factors.GetUpperBound(1)
                CalpuffFileSpeciesScalingFactors(Row, j, 0) = Factors(i, j, 0)
                CalpuffFileSpeciesScalingFactors(Row, j, 1) = Factors(i, j, 1)
            Next j
        Next i
        ' Example: a saved ISHR of 0 on day D gives hour 23 of day D-1, the hour Save started
        ' from, and ISHR 5 gives hour 4 of day D. An NPER of 24 then puts the end at the same hour
        ' one day later.
        StartTime = New Date(StartYear, StartMonth, StartDay).AddHours(ProcStartHour - 1)
        ProcStartDate = StartTime.Date
        ProcStartHour = StartTime.Hour
        StartTime = StartTime.AddHours(ProcPeriodLength)
        ProcEndDate = StartTime.Date
        ProcEndHour = StartTime.Hour
        Return True
    End Function
#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Stores one keyword and its value from a control file. Returns False after showing a message
    ''' when a value can't be used. Returns True otherwise, including for keywords that only show a
    ''' notice. The private Index counters start at zero in a new instance and in Read, and
    ''' Initialise leaves them unchanged.
    ''' </summary>
    Private Function AssignPostUtilVar(ByVal PostUtilVarName As String, ByVal PostUtilVarVal As Object) As Boolean
        Dim i As Integer
        Dim j As Integer
        Dim found As Boolean

        Dim ScalingFactors() As String

        Select Case PostUtilVarName

            '--------searching for the output file name
            Case "UTLLST"
                ListOutputFile = Trim(PostUtilVarVal)

            Case "UTLDAT"
                DataOutputFile = Trim(PostUtilVarVal)
            Case "BCKGALM"
                BackgroundConcentrationFile = Trim(PostUtilVarVal)
            ' NFILES must come before the MODDAT lines, since this length decides whether a MODDAT
            ' line is a file name or a 2d selection; a count of 0 gives a zero-length array.
            Case "NFILES"
                If IsNumeric(PostUtilVarVal) Then
                    ReDim CalpuffFilesName(CInt(PostUtilVarVal) - 1)
                Else
                    MsgBox("Unable to read the number of Calpuff files", MsgBoxStyle.Exclamation)
                    Return False
                End If
            Case "METFM"
                'METFM = 0, 1 or 2
                If IsNumeric(PostUtilVarVal) Then
                    MetType = CInt(PostUtilVarVal)
                Else
                    MsgBox("Unable to read the type of met file specified", MsgBoxStyle.Exclamation)
                    Return False
                End If
            ' Sizes only the lists for the METFM already read: 0 sizes the CALMET list, 2 sizes
            ' the three 2-D lists, and 1 or any other value sizes none.
            Case "NMET"
                If IsNumeric(PostUtilVarVal) Then
                    MetFilesCount = CInt(PostUtilVarVal)
                    If MetType = 0 Then
                        ReDim CalmetFilesName(MetFilesCount - 1)
                    ElseIf MetType = 2 Then
                        ReDim RelHumFilesName(MetFilesCount - 1)
                        ReDim TemperatureFilesName(MetFilesCount - 1)
                        ReDim AirDensityFilesName(MetFilesCount - 1)
                    End If
                Else
                    MsgBox("Unable to read the number of met file specified", MsgBoxStyle.Exclamation)
                    Return False
                End If
            Case "LCFILES"
                Me.ConvertFileNameToLowerCase = ConvStringToBool(PostUtilVarVal)
            Case "UTLMET"
                ' Each line takes the next slot, so UTLMET lines must not outnumber the NMET
                ' count; the same holds for the three 2-D keywords below.
                CalmetFilesName(IndexCount) = Trim(PostUtilVarVal)
                IndexCount = IndexCount + 1
            Case "MET1D"
                Met1dFilesName = Trim(PostUtilVarVal)
            Case "M2DRHU"
                RelHumFilesName(IndexRelHumCount) = Trim(PostUtilVarVal)
                IndexRelHumCount = IndexRelHumCount + 1
            Case "M2DTMP"
                TemperatureFilesName(IndexTempCount) = Trim(PostUtilVarVal)
                IndexTempCount = IndexTempCount + 1
            Case "M2DRHO"
                AirDensityFilesName(IndexAirCount) = Trim(PostUtilVarVal)
                IndexAirCount = IndexAirCount + 1
            Case "MODDAT"
                ' The first NFILES MODDAT lines, from subgroup 0b, fill the names. Later ones come
                ' from subgroup 2d and are compared with the stored names: each matching position
                ' is flagged and its index recorded. A name that matches none changes nothing, so
                ' the factor lines after it go to the previously matched row or, before any match,
                ' to the computed-species branch.
                If IndexCalpuffFilesCount + 1 <= CalpuffFilesName.Length Then
                    CalpuffFilesName(IndexCalpuffFilesCount) = Trim(PostUtilVarVal)
                    IndexCalpuffFilesCount = IndexCalpuffFilesCount + 1
                Else
                    For i = 0 To CalpuffFilesName.Length - 1
                        ' The comparison is exact and case-sensitive on trimmed text; Save writes
                        ' both MODDAT forms of a name through the same GetShortPathName call.
                        If Trim(PostUtilVarVal) = CalpuffFilesName(i) Then
                            Me.CalpuffFilesToBeScaledList(i) = True
                            IndexCalpuffFileScaled(IndexScaledFile) = i
                            IndexScaledFile += 1
                        End If
                    Next i

                End If

            ' The date parts are only stored here; Read combines them with ISHR after all keywords
            ' are in, so their order in the file does not matter.
            Case "ISYR"

                If IsNumeric(PostUtilVarVal) Then
                    StartYear = CInt(PostUtilVarVal)
                Else
                    MsgBox("Starting year must be an integer", MsgBoxStyle.Exclamation)
                    Return False
                End If
            Case "ISMO"

                If IsNumeric(PostUtilVarVal) Then
                    StartMonth = CInt(PostUtilVarVal)
                Else
                    MsgBox("Starting month must be an integer", MsgBoxStyle.Exclamation)
                    Return False
                End If
            Case "ISDY"

                If IsNumeric(PostUtilVarVal) Then
                    StartDay = CInt(PostUtilVarVal)
                Else
                    MsgBox("Starting day must be an integer", MsgBoxStyle.Exclamation)
                    Return False
                End If
            Case "ISHR"


                If IsNumeric(PostUtilVarVal) Then
                    ProcStartHour = CInt(PostUtilVarVal)

                Else
                    MsgBox("Starting hour must be an integer", MsgBoxStyle.Exclamation)
                    Return False
                End If
            ' Stored as the text given rather than converted, so Save writes back exactly what was
            ' read.
            Case "ILAYER"
                If IsNumeric(PostUtilVarVal) Then
                    LayerIndexModelled = PostUtilVarVal
                Else
                    MsgBox("ILAYER not numerical", MsgBoxStyle.Exclamation)
                    Return False
                End If
            Case "NPER"
                If IsNumeric(PostUtilVarVal) Then
                    ProcPeriodLength = CInt(PostUtilVarVal)
                Else
                    MsgBox("Period length must be an integer", MsgBoxStyle.Exclamation)
                    Return False
                End If
            ' NSPECINP fixes the InputSpecies length, which NSPECCMP and NSCALED use for their
            ' species columns, so it must be read before both; Save writes it before them.
            Case "NSPECINP"
                If IsNumeric(PostUtilVarVal) Then
                    ReDim InputSpecies(CInt(PostUtilVarVal) - 1)
                Else
                    MsgBox("Number of species must be an integer", MsgBoxStyle.Exclamation)
                    Return False
                End If
            Case "NSPECOUT"
                If IsNumeric(PostUtilVarVal) Then
                    ReDim WrittenOutSpecies(CInt(PostUtilVarVal) - 1)
                Else
                    MsgBox("Number of output species must be an integer", MsgBoxStyle.Exclamation)
                    Return False
                End If
            Case "NSPECCMP"
                If IsNumeric(PostUtilVarVal) Then
                    ReDim ComputedSpeciesNames(CInt(PostUtilVarVal) - 1)
                    ' The second bound is InputSpecies.Length, so the loop zeroes columns 0 to
                    ' Length-1, and those are the only columns Save writes.
                    ReDim ComputedSpeciesFactors(CInt(PostUtilVarVal) - 1, Me.InputSpecies.Length)
                    For j = 0 To CInt(PostUtilVarVal) - 1
                        For i = 0 To Me.InputSpecies.Length - 1
                            ComputedSpeciesFactors(j, i) = 0
                        Next i
                    Next j
                Else
                    MsgBox("Number of species to be computed must be an integer", MsgBoxStyle.Exclamation)
                    Return False
                End If
            Case "MDUPLCT"
                ' Any integer other than 0 or 1 is rejected with False.
                If IsNumeric(PostUtilVarVal) Then
                    If CInt(PostUtilVarVal) = 0 Then
                        Me.StopRunIfDuplicates = False
                    ElseIf CInt(PostUtilVarVal) = 1 Then
                        Me.StopRunIfDuplicates = True
                    Else
                        MsgBox("Value not recognised for StopRunIfDuplicates MDUPLCT  variable", MsgBoxStyle.Exclamation)
                        Return False
                    End If
                Else
                    MsgBox("Value for MDUPLCT varibale must be 0 or 1", MsgBoxStyle.OkOnly)
                    Return False
                End If

            Case "NSCALED"
                ' A negative or non-numeric count is rejected. The flags list takes its length
                ' from NFILES and the factor array takes its length from NSCALED and NSPECINP, so
                ' those counts must already be read. A count of 0 gives zero-length rows and an
                ' empty IndexCalpuffFileScaled.
                If IsNumeric(PostUtilVarVal) AndAlso CInt(PostUtilVarVal) >= 0 Then
                    Me.CalpuffFilesToBeScaled = CInt(PostUtilVarVal)
                    ReDim CalpuffFilesToBeScaledList(Me.CalpuffFilesName.Length - 1)
                    ReDim CalpuffFileSpeciesScalingFactors(Me.CalpuffFilesToBeScaled - 1, Me.InputSpecies.Length - 1, 1)
                    ReDim IndexCalpuffFileScaled(Me.CalpuffFilesToBeScaled - 1)
                Else
                    MsgBox("Number of Calpuff files to be scaled must be a positive integer", MsgBoxStyle.OkOnly)
                    Return False
                End If

            Case "MNITRATE"
                If IsNumeric(PostUtilVarVal) Then

                    ' Each accepted value sets ProcessAmonia and at most one of the three method
                    ' flags; Save writes 1, 2 or 3 only when ProcessAmonia is also True, so a
                    ' value read here is written back unchanged.
                    Select Case CInt(PostUtilVarVal)
                        Case 0
                            Me.AllCombinedSourcesOption = False
                            Me.OneSourceOption = False
                            Me.ALMApplicationOption = False
                            Me.ProcessAmonia = False
                        Case 1
                            Me.AllCombinedSourcesOption = True
                            Me.OneSourceOption = False
                            Me.ALMApplicationOption = False
                            Me.ProcessAmonia = True
                        Case 2
                            Me.AllCombinedSourcesOption = False
                            Me.OneSourceOption = True
                            Me.ALMApplicationOption = False
                            Me.ProcessAmonia = True
                        Case 3
                            Me.AllCombinedSourcesOption = False
                            Me.OneSourceOption = False
                            Me.ALMApplicationOption = True
                            Me.ProcessAmonia = True
                        Case Else
                            MsgBox("Repartitioning type unknown", MsgBoxStyle.Exclamation)
                            Return False
                    End Select
                Else
                    MsgBox("Repartitioning type must be an integer", MsgBoxStyle.OkOnly)
                End If

            Case "MEQPHASE"
                If IsNumeric(PostUtilVarVal) Then
                    ' Only 1 and 2 are kept; any other integer is rejected with False.
                    Select Case CInt(PostUtilVarVal)
                        Case 1
                            Me.GasPartModel = 1
                        Case 2
                            Me.GasPartModel = 2
                        Case Else
                            MsgBox("Gas-Particulate Phase Equilibrium Model type unknown", MsgBoxStyle.Exclamation)
                            Return False
                    End Select

                Else
                    MsgBox("Gas-Particulate Phase Equilibrium Model type must be an integer", MsgBoxStyle.OkOnly)
                End If
            Case "FLGNH3"
                ' FLGNH3 only brings up a notice: its value is ignored and True is returned, so
                ' reading goes on.
                MessageBox.Show("The POSTUTIL file you are trying to open has been created with an older version of POSTUTIL, please verify the input source of amonia option value selected in the Extra options form", "POSTUTIL", MessageBoxButtons.OK)

            Case "NH3TYP"
                If IsNumeric(PostUtilVarVal) Then
                    ' All five source flags are cleared first, so exactly one is True after a
                    ' value from 0 to 4; any other integer leaves them all False and returns
                    ' False.
                    Me.NoBackgroundUsedOption = False
                    Me.MonthlyaveragedAndFileConcentrationOption = False

                    Me.BackgroundandConcentrationfileOption = False

                    Me.MonthlyAverageConcentrationAloneOption = False

                    Me.ConcentrationFileAloneOption = False

                    Select Case CInt(PostUtilVarVal)
                        Case 0
                            Me.NoBackgroundUsedOption = True
                        Case 1
                            Me.MonthlyaveragedAndFileConcentrationOption = True
                        Case 2
                            Me.BackgroundandConcentrationfileOption = True
                        Case 3
                            Me.MonthlyAverageConcentrationAloneOption = True
                        Case 4
                            Me.ConcentrationFileAloneOption = True
                        Case Else
                            MsgBox("Input source of Amonia value unknown", MsgBoxStyle.Exclamation)
                            Return False
                    End Select

                Else
                    MsgBox("Input source of Amonia value must be an integer", MsgBoxStyle.OkOnly)
                End If
            Case "BCKNH3"
                ' The parse result is returned directly, so a malformed BCKNH3 list ends Read with
                ' False.
                Return FindConcentrationFactors(CStr(PostUtilVarVal), Me.MonthlyGaseousNH3)
            Case "BCKTNH3"
                ' TotalNH3Selected is set only when the list parsed and month 0 is not -999.
                ' Example: BCKTNH3 = 2.5 fills all twelve months with 2.5 and sets it True, while
                ' BCKTNH3 = -999 leaves it False.
                If FindConcentrationFactors(CStr(PostUtilVarVal), Me.MonthlyTotalNH3) Then
                    If Me.MonthlyTotalNH3(0) <> -999 Then Me.TotalNH3Selected = True
                End If

            Case "ASPECI"
                ' ASPECI, ASPECO and CSPECCMP each take the next slot of the array sized by their
                ' count keyword, so the count must come first and the lines must not outnumber it.
                InputSpecies(IndexInputSpeciesCount) = Trim(PostUtilVarVal)
                IndexInputSpeciesCount = IndexInputSpeciesCount + 1
            Case "ASPECO"
                WrittenOutSpecies(IndexWrittenOutSpeciesCount) = Trim(PostUtilVarVal)
                IndexWrittenOutSpeciesCount = IndexWrittenOutSpeciesCount + 1
            Case "CSPECCMP"
                ComputedSpeciesNames(IndexComputedSpeciesCount) = Trim(PostUtilVarVal)
                IndexComputedSpeciesCount = IndexComputedSpeciesCount + 1
            ' Any other keyword is taken to be an input species name. Until a subgroup 2d file has
            ' matched, its value is a computed-species factor for the last CSPECCMP read, so the
            ' 2c blocks must come before 2d; after that, its value must be an A,B pair for the
            ' current 2d file.
            Case Else
                'modfac(0:nspecinp)
                'nspecinp
                If Me.IndexScaledFile = 0 Then
                    found = False
                    ' Every input species with that name gets the value, and a name that matches
                    ' no input species is rejected with False.
                    For i = 0 To Me.InputSpecies.Length - 1
                        If Trim(PostUtilVarName) = InputSpecies(i) Then
                            found = True
                            If IsNumeric(PostUtilVarVal) Then
                                ' Example: after CSPECCMP = X, with InputSpecies {SO4, NO3}, the
                                ' line NO3 = 0.5 sets column 1 of X's row,
                                ' IndexComputedSpeciesCount - 1, to 0.5.
                                ComputedSpeciesFactors(IndexComputedSpeciesCount - 1, i) = CDbl(PostUtilVarVal)
                            Else
                                MsgBox("Computed species factors must be numbers", MsgBoxStyle.Exclamation)
                                Return False
                            End If
                        End If
                    Next i
                    If found = False Then
                        MsgBox("Processed species entered in computed species combination not recognised", MsgBoxStyle.Exclamation)
                        Return False
                    End If
                Else
                    ' Splitting at commas must give exactly two parts, so a single value is
                    ' rejected as well as three or more.
                    ScalingFactors = Split(PostUtilVarVal, ",")
                    If ScalingFactors.Length <> 2 Then
                        MsgBox("Too many scaling factors for Calpuff files to be scaled", MsgBoxStyle.OkOnly)
                        Return False
                    Else
                        If Not IsNumeric(ScalingFactors(0)) Or Not IsNumeric(ScalingFactors(1)) Then
                            MsgBox("Scaling factors A and B must be numbers", MsgBoxStyle.Exclamation)
                            Return False
                        End If
                    End If
                    ' Only the first input species with that name is set, and a species not in
                    ' InputSpecies is skipped without an error. Example: SO4 = 1.5, 0.0 read after
                    ' the second matched file sets row 1 at SO4's column to A = 1.5 and B = 0.0.
                    For i = 0 To InputSpecies.Length - 1
                        If InputSpecies(i) = Trim(PostUtilVarName) Then
                            CalpuffFileSpeciesScalingFactors(IndexScaledFile - 1, i, 0) = CDbl(ScalingFactors(0))
                            CalpuffFileSpeciesScalingFactors(IndexScaledFile - 1, i, 1) = CDbl(ScalingFactors(1))
                            Exit For
                        End If
                    Next i
                End If

        End Select
        Return True
    End Function

    ''' <summary>
    ''' Parses a comma-separated list of monthly values into t, starting at index 0; each token is
    ''' either a number or a repeat written as count*value. Values go straight into the caller's
    ''' array, so a failure part-way through leaves the earlier months already changed. Returns
    ''' False after a message for an unreadable token, and a list of fewer than twelve values leaves
    ''' the later months as they were.
    ''' </summary>
    Private Function FindConcentrationFactors(ByVal s As String, ByVal t() As Double) As Boolean

        Dim i As Integer
        Dim Posi As Integer
        Dim StartIndex As Integer
        Dim RepeatingValues As Integer
        Dim MonthIndex As Integer

        Dim ConcentrationFactorsDividedByMonth() As String

        ' Tokens keep their surrounding spaces; IsNumeric and CDbl accept these, and the repeat
        ' branch trims its parts.
        ConcentrationFactorsDividedByMonth = Split(s, ",")

        i = 0
        ' A single numeric entry sets all 12 months and returns. Save and the BCKTNH3 check look
        ' only at element 0.
        If (ConcentrationFactorsDividedByMonth.Length = 1 AndAlso _
            IsNumeric(ConcentrationFactorsDividedByMonth(i))) _
        Then
            For i = 0 To 11
                t(i) = CDbl(ConcentrationFactorsDividedByMonth(0))
            Next i
            Return True

        End If

        ' MonthIndex is a local Integer, so it starts at zero on each call; each pass through the
        ' loop consumes one token.
        Do Until i >= ConcentrationFactorsDividedByMonth.Length

            Posi = InStr(ConcentrationFactorsDividedByMonth(i), "*")

            If Posi > 0 Then

                ' The count comes from the first two characters when they form a number, else from
                ' the first one. Example: 12*2. gives 12; 4*1. gives 4*, which is not numeric, so
                ' the count is 4; and a leading space, as in " 4*1.", trims to 4.
                If IsNumeric(Trim(Left(ConcentrationFactorsDividedByMonth(i), 2))) Then
                    RepeatingValues = CInt(Trim(Left(ConcentrationFactorsDividedByMonth(i), 2)))

                ElseIf IsNumeric(Trim(Left(ConcentrationFactorsDividedByMonth(i), 1))) Then
                    RepeatingValues = CInt(Trim(Left(ConcentrationFactorsDividedByMonth(i), 1)))
                Else
                    MsgBox("Unable to read the monthly background concentrations, check the fornmat", MsgBoxStyle.Exclamation)
                    Return False
                End If

                ' i is the token index and MonthIndex the month index. Example: eight plain
                ' numbers followed by "4*1." fill months 0 to 7, then token 8 fills months 8 to
                ' 11. A count that runs past month 11 throws IndexOutOfRangeException.
                For StartIndex = MonthIndex To MonthIndex + RepeatingValues - 1
                    ' The value is the text after the asterisk, and it is checked again for every
                    ' month the repeat fills.
                    If IsNumeric(Trim(Mid(ConcentrationFactorsDividedByMonth(i), Posi + 1))) Then
                        t(StartIndex) = CDbl(Trim(Mid(ConcentrationFactorsDividedByMonth(i), Posi + 1)))
                    Else
                        MsgBox("Unable to read the monthly background concentrations, check the fornmat", MsgBoxStyle.Exclamation)
                        Return False
                    End If
                Next StartIndex

                ' Moves the month index on by the repeat count and the token index on by one.
                MonthIndex += RepeatingValues
                i += 1
            Else

                ' A plain token fills one month. Example: 1.1 read at MonthIndex 3 sets t(3) = 1.1
                ' and moves on to month 4.
                If IsNumeric(ConcentrationFactorsDividedByMonth(i)) Then
                    t(MonthIndex) = CDbl(ConcentrationFactorsDividedByMonth(i))
                    MonthIndex += 1
                    i += 1
                Else
                    MsgBox("Unable to read the monthly background concentrations, check the fornmat", MsgBoxStyle.Exclamation)
                    Return False
                End If

            End If

        Loop
        Return True

    End Function

#End Region


    ''' <summary>
    ''' Rebuilds the whole control file text from the fields and writes it to filename. Keywords
    ''' framed by exclamation marks carry the values, and lines framed by asterisks are written as
    ''' examples, as the file's own note on delimiters says. Sections come out in the order
    ''' AssignPostUtilVar needs: NFILES before MODDAT, METFM before NMET, NSPECINP before NSPECCMP
    ''' and NSCALED, and subgroup 2c before 2d.
    ''' </summary>
    Public Sub Save(ByVal filename As String)

        Dim i As Integer, k As Integer
        Dim j, l As Integer
        Dim Txt As String = ""
        Dim Space As String = "                                     "
        Dim POSTUTILMetType As Integer
        Dim gregorianDate As DateTime
        ' The written start is one hour later than ProcStartDate at ProcStartHour, so ISYR to ISHR
        ' describe that later instant. Example: hour 23 of day D is written as day D+1 with ISHR
        ' 0, and Read takes the hour back off.
        gregorianDate = Me.ProcStartDate.Date()
        gregorianDate = gregorianDate.AddHours(Me.ProcStartHour + 1)
        Cursor.Current = Cursors.WaitCursor

        For i = 0 To 2
            AddLineTo(Txt, ProjectTitle(i))
        Next i

        AddLineTo(Txt, "---------------- Run title (3 lines) ------------------------------------------")

        AddLineTo(Txt, " ")
        AddLineTo(Txt, "             POSTUTIL MODEL CONTROL FILE                                       ")
        AddLineTo(Txt, "             ---------------------------                                       ")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "-------------------------------------------------------------------------------")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "INPUT GROUP: 0 -- Input and Output File Names")
        AddLineTo(Txt, "--------------")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "-------------")
        AddLineTo(Txt, "Subgroup (0a)")
        AddLineTo(Txt, "-------------")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "Output Files")
        AddLineTo(Txt, "------------")
        AddLineTo(Txt, "File            Default File Name")
        AddLineTo(Txt, "----            -----------------")
        AddLineTo(Txt, "List File       POSTUTIL.LST       ! UTLLST =" & Me.ListOutputFile & "   !")

        AddLineTo(Txt, "Data File       MODEL.DAT          ! UTLDAT =" & Me.DataOutputFile & "   !")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "Input Files")
        AddLineTo(Txt, "-----------")
        AddLineTo(Txt, "A time-varying file of background concentrations can be included")
        AddLineTo(Txt, "when the ammonia-limiting method (ALM) for setting the HNO3/NO3")
        AddLineTo(Txt, "concentration partition is accomplished in 1 step.  This option")
        AddLineTo(Txt, "is selected by setting MNITRATE=3 in Input Group 1.")
        AddLineTo(Txt, "Species required in the background concentration file are: ")
        AddLineTo(Txt, "SO4, NO3, HNO3 and TNH3 (total NH3 = NH3gaseous + NH3particulate).")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "File            Default File Name")
        AddLineTo(Txt, "----            -----------------")
        If Me.BackgroundandConcentrationfileOption Or Me.ConcentrationFileAloneOption Then
            ' Every file path written goes through GetShortPathName with
            ' DirectoryPathLength.WindowsXP, and the MODDAT names in both subgroups use the same
            ' call.
            AddLineTo(Txt, "BCKG File       BCKGALM.DAT         ! BCKGALM =" & CStr(GetShortPathName(Trim(Me.BackgroundConcentrationFile), DirectoryPathLength.WindowsXP)) & "    !")
        Else
            AddLineTo(Txt, "BCKG File       BCKGALM.DAT         * BCKGALM =BCKGALM.DAT     *")
        End If
        AddLineTo(Txt, " ")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "A number of CALPUFF data files may be processed in this application.")
        AddLineTo(Txt, "The files may represent individual CALPUFF simulations that were made")
        AddLineTo(Txt, "for a specific set of species and/or sources.  Specify the total number")
        AddLineTo(Txt, "of CALPUFF runs you wish to combine, and provide the filename for each")
        AddLineTo(Txt, "in subgroup 0b.")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "Number of CALPUFF data files (NFILES)")
        ' Str puts a leading space before a non-negative number; Read accepts it, since IsNumeric
        ' allows surrounding spaces.
        AddLineTo(Txt, Space & "Default: 1       ! NFILES  =" & Str(Me.CalpuffFilesName.Length) & "   !")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "Meteorological data files are needed for the HNO3/NO3 partition option.")
        AddLineTo(Txt, "Three types of meteorological data files can be used:")
        AddLineTo(Txt, "   METFM = 0 - CALMET.DAT")
        AddLineTo(Txt, "   METFM= 1 - 1-D file with RH, Temp and Rhoair timeseries")
        AddLineTo(Txt, "   METFM= 2 - 2-D files with either Rh, Temp or Rhoair in each")
        AddLineTo(Txt, "   (3 2_D files are needed)")
        AddLineTo(Txt, "   The default is to use CALMET.DAT files.")

        ' METFM is chosen from whichever list is filled, testing CALMET first, then the 1-D file,
        ' then relative humidity, and an empty first name counts as empty; with none filled a
        ' placeholder is written and the type is -1. When ProcessAmonia is False, no METFM line is
        ' written and POSTUTILMetType stays 0, so NMET and the UTLMET lines still come from
        ' CalmetFilesName.
        If Me.ProcessAmonia Then
            If Me.CalmetFilesName.Length > 0 AndAlso Me.CalmetFilesName(0).Length > 0 Then
                AddLineTo(Txt, Space & "Default: 0       ! METFM   = 0 !")
                POSTUTILMetType = 0
            ElseIf Me.Met1dFilesName.Length > 0 Then
                AddLineTo(Txt, Space & "Default: 0       ! METFM   = 1 !")
                POSTUTILMetType = 1
            ElseIf Me.RelHumFilesName.Length > 0 AndAlso Me.RelHumFilesName(0).Length > 0 Then
                AddLineTo(Txt, Space & "Default: 0       ! METFM   = 2 !")
                POSTUTILMetType = 2
            Else
                AddLineTo(Txt, Space & "Default: 0       * METFM   = 0 *")
                POSTUTILMetType = -1
            End If
        End If


        AddLineTo(Txt, " ")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "Multiple meteorological data files may be used in sequence to span the")
        AddLineTo(Txt, "processing period.  Specify the number of time-period files (NMET) that")
        AddLineTo(Txt, "you need to use, and provide a filename for each in subgroup 0b.")
        AddLineTo(Txt, "- NMET is 0 if no meteorological files are provided")
        AddLineTo(Txt, "- NMET is 1 if METFM=1 (multiple file feature is not available)")
        AddLineTo(Txt, "- NMET is 1 or more if METFM=0 or 2 (multiple CALMET files or 2DMET files)")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "Number of meteorological data file time-periods (NMET)")
        ' For METFM 0 or 2, NMET is the longer of the CALMET and relative humidity lists. Example:
        ' three CALMET names and an empty 2-D list give NMET = 3.
        If POSTUTILMetType = 0 Or POSTUTILMetType = 2 Then
            AddLineTo(Txt, Space & "Default: 0       ! NMET    =" & Str(Math.Max(Me.CalmetFilesName.Length, Me.RelHumFilesName.Length)) & "   !")
        ElseIf POSTUTILMetType = 1 Then
            AddLineTo(Txt, Space & "Default: 0       ! NMET    = 1 !")
        ElseIf POSTUTILMetType = -1 Then
            AddLineTo(Txt, Space & "Default: 0       ! NMET    = 0 !")
        End If


        AddLineTo(Txt, " ")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "All filenames will be converted to lower case if LCFILES = T")
        AddLineTo(Txt, "Otherwise, if LCFILES = F, filenames will be converted to UPPER CASE")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "Convert filenames to lower case?  Default: T     ! LCFILES =" _
                  & ConvBool(Me.ConvertFileNameToLowerCase) & "  !")
        AddLineTo(Txt, "T = lower case")
        AddLineTo(Txt, "F = UPPER CASE")
        AddLineTo(Txt, "!END!")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "-----------------------------------------------------------")
        AddLineTo(Txt, "NOTE: file/path names can be up to 70 characters in length")
        AddLineTo(Txt, "-----------------------------------------------------------")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "-------------")
        AddLineTo(Txt, "Subgroup (0b)")
        AddLineTo(Txt, "-------------")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "NMET CALMET Data Files (METFM=0):")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "Input File      Default File Name")
        AddLineTo(Txt, "----------      -----------------")
        ' One UTLMET line per CALMET name, numbered from 1; for any other type a single
        ' placeholder line is written.
        If POSTUTILMetType = 0 Then
            For i = 0 To Me.CalmetFilesName.Length - 1
                AddLineTo(Txt, "  " & Str(i + 1) & "            MET.DAT            ! UTLMET =" & CStr(GetShortPathName(Trim(Me.CalmetFilesName(i)), DirectoryPathLength.WindowsXP)) & "  ! !END!")
            Next i
        Else
            AddLineTo(Txt, "   1            MET.DAT            * UTLMET =CALMET.DAT  * *END*")
        End If
        AddLineTo(Txt, " ")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "NMET 1-D Data Files (METFM=1):")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "Input File      Default File Name")
        AddLineTo(Txt, "----------      -----------------")
        If POSTUTILMetType = 1 Then
            AddLineTo(Txt, "   1            MET_1D.DAT         ! MET1D   = " & CStr(GetShortPathName(Trim(Me.Met1dFilesName), DirectoryPathLength.WindowsXP)) & "  ! !END!")
        Else
            AddLineTo(Txt, "   1            MET_1D.DAT         * MET1D   = MET_1D.DAT * *END*")
        End If

        AddLineTo(Txt, " ")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "NMET 2-D Data Files of Each Type (METFM=2):")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "Input File      Default File Name")
        AddLineTo(Txt, "----------      -----------------")
        If POSTUTILMetType = 2 Then
            For i = 0 To Me.RelHumFilesName.Length - 1
                ' All three 2-D lists are indexed up to the relative humidity length, one line of
                ' each kind per step.
                AddLineTo(Txt, Str(i + 1) & "   1            RHUMD.DAT          ! M2DRHU  = " & CStr(GetShortPathName(Trim(Me.RelHumFilesName(i)), DirectoryPathLength.WindowsXP)) & "  ! !END!")
                AddLineTo(Txt, Str(i + 1) & "   1            TEMP.DAT          ! M2DTMP  = " & CStr(GetShortPathName(Trim(Me.TemperatureFilesName(i)), DirectoryPathLength.WindowsXP)) & "  ! !END!")
                AddLineTo(Txt, Str(i + 1) & "   1            RHOAIR.DAT          ! M2DRHO  = " & CStr(GetShortPathName(Trim(Me.AirDensityFilesName(i)), DirectoryPathLength.WindowsXP)) & "  ! !END!")
            Next i


        Else
            AddLineTo(Txt, "   1            RHUMD.DAT          * M2DRHU  = RELHUM.DAT * *END*")
            AddLineTo(Txt, "   1            TEMP.DAT           * M2DTMP  = TEMP.DAT   * *END*")
            AddLineTo(Txt, "   1            RHOAIR.DAT         * M2DRHO  = RHOAIR.DAT * *END*")
        End If

        AddLineTo(Txt, " ")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "NFILES CALPUFF Data Files:")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "Input File      Default File Name")
        AddLineTo(Txt, "----------      -----------------")

        ' Every CALPUFF name is written here as MODDAT, so on reading they fill the NFILES slots;
        ' the MODDAT lines in subgroup 2d below reuse the same names.
        For i = 0 To Me.CalpuffFilesName.Length - 1
            AddLineTo(Txt, Str(i + 1) & "           CALPUFF.DAT        ! MODDAT =" & CStr(GetShortPathName(Trim(Me.CalpuffFilesName(i)), DirectoryPathLength.WindowsXP)) & "   ! !END!")
        Next i

        AddLineTo(Txt, " ")
        AddLineTo(Txt, "-------------")
        AddLineTo(Txt, "Note:  provide NMET lines of the form   * UTLMET = name * *END* ")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, Space & "or      * MET1D  = name * *END* ")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, Space & "or      * M2DRHU = name * *END* ")
        AddLineTo(Txt, Space & "(and)   * M2DTMP = name * *END* ")
        AddLineTo(Txt, Space & "(and)   * M2DRHO = name * *END* ")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "       and NFILES lines of the form       * MODDAT = name * *END*")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "       where the * should be replaced with an exclamation point,")
        AddLineTo(Txt, "       the special delimiter character.")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "--------------------------------------------------------------------------------")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "INPUT GROUP: 1 -- General run control parameters")
        AddLineTo(Txt, "--------------")
        AddLineTo(Txt, " ")

        AddLineTo(Txt, "   Starting date:  Year  (ISYR) --    No default   ! ISYR  = " + gregorianDate.Year.ToString + "  !")

        AddLineTo(Txt, "                   Month (ISMO) --    No default   ! ISMO  = " + gregorianDate.Month.ToString + "  !")
        AddLineTo(Txt, "                   Day   (ISDY) --    No default   ! ISDY  = " + gregorianDate.Day.ToString + "  !")
        AddLineTo(Txt, "                   Hour  (ISHR) --    No default   ! ISHR  = " + gregorianDate.Hour.ToString + "   !")


        AddLineTo(Txt, " ")
        AddLineTo(Txt, "   Number of periods to process")
        AddLineTo(Txt, Space & "(NPER) -- No default   ! NPER  = " + Me.ProcPeriodLength.ToString + "  !")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "   Number of species to process from CALPUFF runs")
        AddLineTo(Txt, Space & "(NSPECINP) -- No default   ! NSPECINP = " + Me.InputSpecies.Length.ToString + "!")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "   Number of species to write to output file")
        AddLineTo(Txt, Space & "(NSPECOUT) -- No default   ! NSPECOUT = " + Me.WrittenOutSpecies.Length.ToString + "   !")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "   Number of species to compute from those modeled")
        AddLineTo(Txt, "   (must be no greater than NSPECOUT)")

        ' NSPECCMP is written as 0 when the first computed name is empty, so an array of blank
        ' names counts as none.
        If Me.ComputedSpeciesNames.Length > 0 AndAlso Me.ComputedSpeciesNames(0).Length > 0 Then
            AddLineTo(Txt, Space & "(NSPECCMP) -- No default   ! NSPECCMP = " + Me.ComputedSpeciesNames.Length.ToString + "  !")
        Else
            AddLineTo(Txt, Space & "(NSPECCMP) -- No default   ! NSPECCMP = 0  !")
        End If
        AddLineTo(Txt, "   Model layer to process CONCENTRATION from files")
        AddLineTo(Txt, "   (Enter 0 to accept all data in file)")
        AddLineTo(Txt, "   (ILAYER) -- Default: 0   ! ILAYER  = " + Me.LayerIndexModelled + "  !")
        AddLineTo(Txt, "     Note:  Always use ILAYER=0 when processing deposition")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "When multiple files are used, a species name may appear in more than")
        AddLineTo(Txt, "one file.  Data for this species will be summed (appropriate if the")
        AddLineTo(Txt, "CALPUFF runs use different source groups).  If this summing is not")
        AddLineTo(Txt, "appropriate, remove duplicate species from the file(s).")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "   Stop run if duplicate species names")
        AddLineTo(Txt, "   are found? (MDUPLCT)            Default: 0       ! MDUPLCT  = " & ConvBoolToIntValue(Me.StopRunIfDuplicates) & "   !")
        AddLineTo(Txt, "   0 = no  (i.e., duplicate species are summed)")
        AddLineTo(Txt, "   1 = yes (i.e., run is halted)")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "Data for each species in a CALPUFF data file may also be scaled as")
        AddLineTo(Txt, "they are read.  This can be done to alter the emission rate of all")
        AddLineTo(Txt, "sources that were modeled in a particular CALPUFF application.")
        AddLineTo(Txt, "The scaling factor for each species is entered in Subgroup (2d), for")
        AddLineTo(Txt, "each file for which scaling is requested.")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "   Number of CALPUFF data files that will be scaled")
        AddLineTo(Txt, "   (must be no greater than NFILES)")
        AddLineTo(Txt, "   (NSCALED)                       Default: 0       ! NSCALED = " & Me.CalpuffFilesToBeScaled & "  !")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "Ammonia-Limiting Method Option to recompute the HNO3/NO3 concentration")
        AddLineTo(Txt, "partition prior to performing other actions is controlled by MNITRATE.")
        AddLineTo(Txt, "This option will NOT alter any deposition fluxes contained in the CALPUFF")
        AddLineTo(Txt, "file(s).  Three partition selections are provided.  The first two are")
        AddLineTo(Txt, "typically used in sequence (POSTUTIL is run more than once).  The first")
        AddLineTo(Txt, "selection (MNITRATE=1) computes the partition for the TOTAL (all sources)")
        AddLineTo(Txt, "concentration fields (SO4, NO3, HNO3; NH3), and the second (MNITRATE=2)")
        AddLineTo(Txt, "uses this partition (from the previous application of POSTUTIL) to")
        AddLineTo(Txt, "compute the partition for individual source groups.  The third selection")
        AddLineTo(Txt, "(MNITRATE=3) can be used instead in a single POSTUTIL application if a")
        AddLineTo(Txt, "file of background concentrations is provided (BCKGALM in Input Group 0). ")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "Required information for MNITRATE=1 includes:")
        AddLineTo(Txt, "       species NO3, HNO3, and SO4")
        AddLineTo(Txt, "       NH3(concentration(s))")
        AddLineTo(Txt, "       met. data file for RH and T")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "Required information for MNITRATE=2 includes:")
        AddLineTo(Txt, "       species NO3 and HNO3 for a source group")
        AddLineTo(Txt, "       species NO3ALL and HNO3ALL for all source groups, properly")
        AddLineTo(Txt, "       partitioned()")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "Required information for MNITRATE=3 includes:")
        AddLineTo(Txt, "       species NO3, HNO3, and SO4 for a source group")
        AddLineTo(Txt, "       species NO3, HNO3, SO4 and TNH3 from the background BCKGALM file")
        AddLineTo(Txt, "       If TNH3 is not in the background BCKGALM file, monthly TNH3")
        AddLineTo(Txt, "       concentrations are used (BCKTNH3)")
        AddLineTo(Txt, "       TNH3= total NH3 = NH3gaseous+NH3particulate")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "   Recompute the HNO3/NO3 partition for concentrations?")

        ' The three method flags are tested in order and each also needs ProcessAmonia; when none
        ' applies, MNITRATE 0 is written.
        If Me.AllCombinedSourcesOption And Me.ProcessAmonia Then
            AddLineTo(Txt, "   (MNITRATE)                     Default: 0       ! MNITRATE  = 1    !")
        ElseIf Me.OneSourceOption And Me.ProcessAmonia Then
            AddLineTo(Txt, "   (MNITRATE)                     Default: 0       ! MNITRATE  = 2    !")
        ElseIf Me.ALMApplicationOption And Me.ProcessAmonia Then
            AddLineTo(Txt, "   (MNITRATE)                     Default: 0       ! MNITRATE  = 3    !")
        Else
            AddLineTo(Txt, "   (MNITRATE)                     Default: 0       ! MNITRATE  = 0    !")
        End If
        AddLineTo(Txt, "       0 = no")
        AddLineTo(Txt, "       1 = yes, for all sources combined")
        AddLineTo(Txt, "       2 = yes, for a source group")
        AddLineTo(Txt, "       3 = yes, ALM application in one step")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "   Gas-Particulate Phase Equilibrium Model used?")
        AddLineTo(Txt, "   (MEQPHASE)                     Default: 1       ! MEQPHASE  =  " & Me.GasPartModel & "  !")
        AddLineTo(Txt, "       1 = MESOPUFF-II CHEMEQ")
        AddLineTo(Txt, "       2 = ISORROPIA")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "SOURCE OF AMMONIA:")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "Ammonia may be available as a modeled species in the CALPUFF files,")
        AddLineTo(Txt, "and it may or may not be appropriate to use it for repartitioning NO3/HNO3")
        AddLineTo(Txt, "(in option MNITRATE=1 or MNITRATE=3).  Its use is contolled by NH3TYP.")
        AddLineTo(Txt, "When NH3 is listed as a processed species in Subgroup (2a), as one of ")
        AddLineTo(Txt, "the NSPECINP ASPECI entries, and the right option is chosen for NH3TYP,")
        AddLineTo(Txt, "the NH3 modeled values from the CALPUFF concentration files will be used")
        AddLineTo(Txt, "in the chemical equilibrium calculation.")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "NH3TYP also controls when monthly background ammonia values are used.  Both")
        AddLineTo(Txt, "gaseous (NH3) and total (TNH3=NH3gaseous+NH3particulate) ammonia can be provided")
        AddLineTo(Txt, "monthly as BCKNH3/BCKTNH3.")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "     What is the input source of Ammonia?")
        ' The five NH3TYP flags are tested in order and the first True one is written; when all
        ' are False, no NH3TYP line is written.
        If Me.NoBackgroundUsedOption Then
            AddLineTo(Txt, "     (NH3TYP)                       No Default       ! NH3TYP = 0  !")

        ElseIf Me.MonthlyaveragedAndFileConcentrationOption Then
            AddLineTo(Txt, "     (NH3TYP)                       No Default       ! NH3TYP = 1  !")

        ElseIf Me.BackgroundandConcentrationfileOption Then
            AddLineTo(Txt, "     (NH3TYP)                       No Default       ! NH3TYP = 2  !")

        ElseIf Me.MonthlyAverageConcentrationAloneOption Then
            AddLineTo(Txt, "     (NH3TYP)                       No Default       ! NH3TYP = 3  !")

        ElseIf Me.ConcentrationFileAloneOption Then
            AddLineTo(Txt, "     (NH3TYP)                       No Default       ! NH3TYP = 4  !")
        End If
        AddLineTo(Txt, "        0 = No background will be used.")
        AddLineTo(Txt, "            ONLY NH3 or TNH3 from the concentration ")
        AddLineTo(Txt, "            files listed in Subgroup (2a&2b) as ")
        AddLineTo(Txt, "            a processed species will be used.")
        AddLineTo(Txt, "           (Cannot be used with MNITRATE=3)")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "        1 = NH3 Monthly averaged background (BCKNH3)")
        AddLineTo(Txt, "            listed below will be added to NH3 from ")
        AddLineTo(Txt, "            concentration files listed in Subgroup (2a)")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "        2 = NH3 from background concentration file BCKGALM")
        AddLineTo(Txt, "            will be added to NH3 from concentration files")
        AddLineTo(Txt, "            listed in Subgroup (2a&2b)")
        AddLineTo(Txt, "            (ONLY possible for MNITRATE=3)")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "        3 = NH3 Monthly averaged background (BCKNH3)")
        AddLineTo(Txt, "            listed below will be used alone.")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "        4 = NH3 from background concentration file BCKGALM")
        AddLineTo(Txt, "            will be used alone")
        AddLineTo(Txt, "           (ONLY possible for MNITRATE=3)")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "| OPTION | NH3 or TNH3 CONC | BCKNH3 or BCKTNH3 | TNH3/BCKGALM or BCKTNH3 | ")
        AddLineTo(Txt, "|--------|------------------|-------------------|-------------------------|")
        AddLineTo(Txt, "|    0   |        X         |        0          |              0          |")
        AddLineTo(Txt, "|--------|------------------|-------------------|-------------------------|")
        AddLineTo(Txt, "|    1   |        X         |        X          |              0          |")
        AddLineTo(Txt, "|--------|------------------|-------------------|-------------------------|")
        AddLineTo(Txt, "|    2   |        X         |        0          |              X          |")
        AddLineTo(Txt, "|--------|------------------|-------------------|-------------------------|")
        AddLineTo(Txt, "|    3   |        0         |        X          |              0          |")
        AddLineTo(Txt, "|--------|------------------|-------------------|-------------------------|")
        AddLineTo(Txt, "|    4   |        0         |        0          |              X          |")
        AddLineTo(Txt, "|--------|------------------|-------------------|-------------------------|")

        AddLineTo(Txt, " ")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "     Default monthly (12 values) background ammonia concentration (ppb)")
        AddLineTo(Txt, "     used for HNO3/NO3 partition (need to choose one or the other):")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "      Gaseous NH3 (BCKNH3)            Default: -999")
        ' The monthly lists are written as values only for NH3TYP 1 or 3. With one of those
        ' options, BCKNH3 is written when TotalNH3Selected is False and BCKTNH3 when it is True,
        ' so only one of the two appears; without them, both get example lines.
        If Me.MonthlyAverageConcentrationAloneOption = False And Me.MonthlyaveragedAndFileConcentrationOption = False Then
            AddLineTo(Txt, "      * BCKNH3 = 1., 1., 1., 1.1, 1.4, 1.3, 1.3, 1.2, 4*1. *")
        ElseIf Me.TotalNH3Selected = False Then
            ' Values are appended to Txt directly rather than through AddLineTo. Indexes 0 to 10
            ' are each followed by a comma, then index 11 closes the list. When month 0 holds -999
            ' the single default -999 is written in their place.
            Txt = Txt & "      ! BCKNH3 = "
            If Me.MonthlyGaseousNH3(0) <> -999 Then
                For i = 0 To 10
                    Txt = Txt & Me.MonthlyGaseousNH3(i).ToString & ","
                Next i
                Txt = Txt & Me.MonthlyGaseousNH3(11).ToString & "  !"
            Else
                Txt = Txt & "-999  !"
            End If
        End If
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "       Total TNH3  (BCKTNH3)           Default: -999")
        If Me.MonthlyAverageConcentrationAloneOption = False And Me.MonthlyaveragedAndFileConcentrationOption = False Then
            AddLineTo(Txt, "       * BCKTNH3 = 1., 1., 1., 1.1, 1.4, 1.3, 1.3, 1.2, 4*1. *")
        ElseIf Me.TotalNH3Selected = True Then
            ' Same layout as BCKNH3. Example: twelve months of 2.5 are written as twelve
            ' comma-separated 2.5 values, and FindConcentrationFactors reads them back one per
            ' month.
            Txt = Txt & "       ! BCKTNH3 = "
            If Me.MonthlyTotalNH3(0) <> -999 Then
                For i = 0 To 10
                    Txt = Txt & Me.MonthlyTotalNH3(i).ToString & ","
                Next i
                Txt = Txt & Me.MonthlyTotalNH3(11).ToString & "  !"
            Else
                Txt = Txt & "-999  !"
            End If

        End If
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "     If a single value is entered, this is used for all 12 months.  ")
        AddLineTo(Txt, "     Month 1 is JANUARY, Month 12 is DECEMBER.")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "!END!")
        AddLineTo(Txt, "-------------------------------------------------------------------------------")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "INPUT GROUP: 2 -- Species Processing Information")
        AddLineTo(Txt, "--------------")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "-------------")
        AddLineTo(Txt, "Subgroup (2a)")
        AddLineTo(Txt, "-------------")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "The following NSPECINP species will be processed:")
        AddLineTo(Txt, " ")

        ' One ASPECI line per input species in array order; this order is the column order of
        ' ComputedSpeciesFactors and CalpuffFileSpeciesScalingFactors.
        For i = 0 To Me.InputSpecies.Length - 1
            AddLineTo(Txt, "! ASPECI =          " & Me.InputSpecies(i).ToString & "  !         !END!")
        Next i

        AddLineTo(Txt, " ")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "-------------")
        AddLineTo(Txt, "Subgroup (2b)")
        AddLineTo(Txt, "-------------")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "   The following NSPECOUT species will be written:")
        AddLineTo(Txt, " ")

        For i = 0 To Me.WrittenOutSpecies.Length - 1
            AddLineTo(Txt, "! ASPECO =          " & Me.WrittenOutSpecies(i).ToString & "  !         !END!")
        Next i
        AddLineTo(Txt, " ")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "-------------")
        AddLineTo(Txt, "Subgroup (2c)")
        AddLineTo(Txt, "-------------")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "The following NSPECCMP species will be computed by scaling and summing")
        AddLineTo(Txt, "one or more of the processed input species.  Identify the name(s) of")
        AddLineTo(Txt, "the computed species and provide the scaling factors for each of the")
        AddLineTo(Txt, "NSPECINP input species (NSPECCMP groups of NSPECINP+1 lines each):")
        AddLineTo(Txt, " ")


        ' Each computed species gets its CSPECCMP line and then one factor line per input species;
        ' on reading, these factor lines go to the last CSPECCMP name because no 2d file has
        ' matched yet.
        For i = 0 To Me.ComputedSpeciesNames.Length - 1
            AddLineTo(Txt, "! CSPECCMP =          " & Me.ComputedSpeciesNames(i).ToString & "  !")
            For j = 0 To Me.InputSpecies.Length - 1
                AddLineTo(Txt, "!     " & Me.InputSpecies(j).ToString & " =      " & Me.ComputedSpeciesFactors(i, j) & "  !")
            Next j
            AddLineTo(Txt, "  !END!")
            AddLineTo(Txt, " ")
        Next i

        AddLineTo(Txt, " ")
        AddLineTo(Txt, "-------------")
        AddLineTo(Txt, "Subgroup(2D)")
        AddLineTo(Txt, "-------------")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "Each species in NSCALED CALPUFF data files may be scaled before being")
        AddLineTo(Txt, "processed (e.g., to change the emission rate for all sources modeled")
        AddLineTo(Txt, "in the run that produced a data file).  For each file, identify the")
        AddLineTo(Txt, "file name and then provide the name(s) of the scaled species and the")
        AddLineTo(Txt, "corresponding scaling factors (A,B where x' = Ax+B).")
        AddLineTo(Txt, " ")
        AddLineTo(Txt, "A(Default=1.0)      B(Default=0.0)")
        AddLineTo(Txt, "--------------      --------------")
        AddLineTo(Txt, " ")
        ' With no files to scale, only an example block is written, so reading meets no 2d MODDAT
        ' lines.
        If Me.CalpuffFilesToBeScaled = 0 Then
            AddLineTo(Txt, "* MODDAT =NOFILES.DAT    *")
            AddLineTo(Txt, "*     SO2  =      1.1,                 0.0   *")
            AddLineTo(Txt, "*     SO4  =      1.5,                 0.0   *")
            AddLineTo(Txt, "*    HNO3  =      0.8,                 0.0   *")
            AddLineTo(Txt, "*     NO3  =      0.1,                 0.0   *")
            AddLineTo(Txt, "*END*")


        Else
            ' l counts flagged files in CalpuffFilesName order, the order Read puts the factor rows in.
            l = 0
            For i = 0 To Me.CalpuffFilesName.Length - 1
                ' Flags come from CalpuffFilesToBeScaledList, so when CalpuffFilesToBeScaled is
                ' above 0 that list must be at least as long as CalpuffFilesName.
                If Me.CalpuffFilesToBeScaledList(i) Then
                    AddLineTo(Txt, "! MODDAT =" & CStr(GetShortPathName(Trim(Me.CalpuffFilesName(i).ToString), DirectoryPathLength.WindowsXP)) & "    !")
                    For j = 0 To Me.InputSpecies.Length - 1
                        ' Each species line has the form name = A, B, and on reading the value is
                        ' split at the comma into exactly these two numbers.
                        AddLineTo(Txt, "!     " & Me.InputSpecies(j) & "   =   " & Me.CalpuffFileSpeciesScalingFactors(l, j, 0) & ",    " & Me.CalpuffFileSpeciesScalingFactors(l, j, 1) & "  !")
                    Next j
                    l = l + 1
                    AddLineTo(Txt, "!END!")
                    AddLineTo(Txt, " ")
                End If
            Next i

        End If




        ' WriteAllText replaces any existing file; a failure shows the exception message and is
        ' not rethrown, and the cursor is reset in either case.
        Try
            System.IO.File.WriteAllText(filename, Txt)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Cursor.Current = Cursors.Default
    End Sub
End Class
