Partial Public Class AppParamsInfo

    ''' <summary>
    ''' Sets the field behind one key that Save writes. List keys fill their arrays in file order:
    ''' each count key (NOUTCAT, NINCAT, NUMWAT, NSPLIT) sizes its list before the entries that
    ''' follow it, as Save writes them. Returns False for an unknown key.
    ''' </summary>
    Private Function AssignVar(ByVal VarName As String, ByVal VarVal As Object) As Boolean
        Dim values() As String
        Dim i As Integer

        ' Entries holding several numbers ("11, 0.5, ...") are split on commas.
        values = Split(CStr(VarVal), ",")
        Utils.FilterList(values)
        For i = 0 To values.GetUpperBound(0)
            values(i) = Trim(values(i))
        Next

        Select Case Trim(VarName)
            Case "LUDAT"
                LuFile = Trim(VarVal)
            Case "LU2DAT"
                Lu2File = Trim(VarVal)
            Case "TERRDAT"
                TerrFile = Trim(VarVal)
            Case "SNOWDAT"
                SnowDataFile = Trim(VarVal)
            Case "GEODAT"
                DataOutputFile = Trim(VarVal)
            Case "RUNLST"
                ListOutputFile = Trim(VarVal)
            Case "LUGRD"
                PlotFile = Trim(VarVal)
            Case "TEGRD"
                ' Save always writes qaterr.grd; there is no field for it.
            Case "LCFILES"
                ConvertFileNameToLowerCase = Utils.ConvStringToBool(VarVal)
            Case "LTERR"
                TerrFileUsed = Utils.ConvStringToBool(VarVal)
            Case "LLU2"
                Lu2FileUsed = Utils.ConvStringToBool(VarVal)
            Case "LSNOW"
                SnowGridProcessed = Utils.ConvStringToBool(VarVal)
            Case "IFMTGEO"
                OneGeoDatUsed = (CInt(VarVal) = 1)
            Case "IDATEBEG", "IDATEEND"
                ' YYYYMMDD, as Save writes it.
                Dim d As Date = ConvYearMonthDayIntoDate(CInt(Left(Trim(VarVal), 4)), CInt(Mid(Trim(VarVal), 5, 2)), CInt(Mid(Trim(VarVal), 7, 2)))
                If Trim(VarName) = "IDATEBEG" Then StartDate = d Else EndDate = d
            Case "IXQA"
                ICellQA = Trim(VarVal)
            Case "IYQA"
                JCellQA = Trim(VarVal)

            ' Grid keys. FEAST, FNORTH and the angles go to the fields of the projection, so PMAP
            ' must come first, as Save writes it.
            Case "PMAP"
                Grid.ProjectionType = Trim(VarVal)
            Case "FEAST"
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
            Case "RLON0"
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
            Case "RLAT1"
                Select Case Grid.ProjectionType
                    Case "LCC"
                        Grid.LCCRLat1 = Utils.ConvLatStringToDbl(VarVal)
                    Case "PS"
                        Grid.PSRLat1 = Utils.ConvLatStringToDbl(VarVal)
                End Select
            Case "RLAT2"
                ' Save writes PSRLat1 for both RLAT1 and RLAT2 of PS.
                If Grid.ProjectionType = "LCC" Then Grid.LCCRLat2 = Utils.ConvLatStringToDbl(VarVal)
            Case "DATUM"
                Grid.DatumCode = Trim(VarVal)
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

            ' Output land use categories: OUTCAT lines hold up to 10 each.
            Case "NOUTCAT"
                ReDim OutputLUList(CInt(VarVal) - 1)
            Case "OUTCAT"
                For i = 0 To values.GetUpperBound(0)
                    OutputLUList(OutputLUValCount) = values(i)
                    OutputLUValCount += 1
                Next
            Case "IWAT1"
                MinWaterLU = Trim(VarVal)
            Case "IWAT2"
                MaxWaterLU = Trim(VarVal)

            ' Input land use categories. The snow lists keep one row per input category.
            Case "NINCAT"
                If CInt(VarVal) - 1 <> InputLUList.GetUpperBound(0) Then
                    ReDim InputLUList(CInt(VarVal) - 1, 7)
                    ReDim SnowCoveredLUList(CInt(VarVal) - 1, 7)
                    ReDim SnowAgeAdjustList(CInt(VarVal) - 1, 1)
                End If
            Case "X"
                For i = 0 To values.GetUpperBound(0)
                    InputLUList(InputLUCount, i) = values(i)
                Next
                InputLUCount += 1
            Case "XS"
                For i = 0 To values.GetUpperBound(0)
                    SnowCoveredLUList(SnowCoveredLUCount, i) = values(i)
                Next
                SnowCoveredLUCount += 1
            Case "XF"
                ' Category ID, snow time scale, albedo reduction factor; rows follow the input
                ' categories.
                SnowAgeAdjustList(SnowAgeLUCount, 0) = values(1)
                SnowAgeAdjustList(SnowAgeLUCount, 1) = values(2)
                SnowAgeLUCount += 1
            Case "NUMWAT"
                ReDim WaterLUList(CInt(VarVal) - 1)
            Case "IWAT"
                WaterLUList(WaterLUCount) = Trim(VarVal)
                WaterLUCount += 1
            Case "NSPLIT"
                ' One column per input category after the split category ID; NSPLIT = 0 keeps the
                ' single empty row that Initialise makes.
                ReDim SplitLUList(Math.Max(CInt(VarVal), 1) - 1, InputLUList.GetUpperBound(0) + 1)
            Case "XSPLIT"
                ' Split category ID, receiving input category ID, fraction. The lines of one split
                ' category follow each other.
                If SplitLUCount = 0 OrElse SplitLUList(SplitLUCount - 1, 0) <> values(0) Then
                    SplitLUList(SplitLUCount, 0) = values(0)
                    SplitLUCount += 1
                End If
                SplitLUList(SplitLUCount - 1, GetInputLUIndex(CInt(values(1))) + 1) = values(2)
            Case "CFRACT"
                MinFracOfCell = Trim(VarVal)
            Case "IMISS"
                LUDataNotFoundValue = Trim(VarVal)
            Case "FLUMIN"
                MinThreshold = Trim(VarVal)
            Case "MSRL"
                ConputedSurfaceRoughness = (CInt(VarVal) = 1)
            Case "HSCL"
                HeightScale = Trim(VarVal)
            Case "MSAL"
                ConputedSurfaceAlbedo = (CInt(VarVal) = 1)
            Case "SDPMIN"
                MinSnowDepth = Trim(VarVal)
            Case Else
                Return False
        End Select

        Return True
    End Function

End Class
