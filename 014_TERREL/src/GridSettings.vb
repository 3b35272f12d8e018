' Holds grid settings read from and written back to a keyword text file: map projection
' parameters, grid size and origin, ring and ray lists, vertical face levels, datum and time zone.
' The constructor first fills DatumInfoList by calling the native init routine once per datum,
' then sets UTM and zero defaults. Read splits the file into lines, hands each line to
' ParseInpData and stores recognised keys through AssignVar, which updates the public fields.
' UpdateSharedGridFile writes the same fields out after a header that Read skips. NRING and NRAYS
' size the ring and ray arrays, so they must come before the values that fill them.
Imports System.IO

Public Class GridSettings
    ''' <summary>
    ''' NX, NY and NZ are read through CInt and written back unchanged; the constructor sets them to
    ''' zero.
    ''' </summary>
    Public NX As Long
    Public NY As Long
    Public NZ As Long
    ''' <summary>
    ''' NRING and NRAYS entries size RingsRadius and RaysAngles. DISKM and ANGDEG entries then fill
    ''' them in file order, and RingsCount and RaysCount hold the next free index.
    ''' </summary>
    Public RingsRadius() As Double
    Public RaysAngles() As Double
    Public RingsCount As Long
    Public RaysCount As Long
    Public ElevationProcess As Integer
    ''' <summary>
    ''' ZFaces starts as Nothing. ZFACE entries either replace it with a comma list or append one
    ''' value at a time, and UpdateSharedGridFile writes one line per element.
    ''' </summary>
    Public ZFaces() As Double
    Public ProjectionType As String
    Public UTMZone As Integer
    Public Hemisphere As String
    Public LCCRLat0 As Double
    Public LCCRLon0 As Double
    Public LCCRLat1 As Double
    Public LCCRLat2 As Double
    Public LCCFEast As Double
    Public LCCFNorth As Double
    Public TTMRlat0 As Double
    Public TTMRLon0 As Double
    Public TTMFEast As Double
    Public TTMFNorth As Double
    Public TTMTMSCALE As Double
    Public PSRlat0 As Double
    Public PSRLon0 As Double
    Public PSRLat1 As Double
    Public EMRLat0 As Double
    Public EMRLon0 As Double
    Public LAZARLat0 As Double
    Public LAZARLon0 As Double
    Public LAZAFEast As Double
    Public LAZAFNorth As Double
    Public LZRLat0 As Double
    Public LZRLon0 As Double
    Public Resolution As Double
    Public RefX As Double
    Public RefY As Double
    Public DatumCode As String
    Public TimeZone As Integer
    ''' <summary>
    ''' Holds one entry per datum index reported by the native init routine, filled by GetDatumInfo
    ''' during construction.
    ''' </summary>
    Public DatumInfoList() As DatumInfo

    ''' <summary>
    ''' Native routine that fills one datum's text fields for the 1-based index in i and reports the
    ''' total count in iLast. The caller treats iErr = 0 as success. The strings are space-filled
    ''' buffers whose widths go in the matching trailing arguments, and the caller reads them back
    ''' after each call.
    ''' </summary>
    Private Declare Sub init Lib "init.dll" Alias "init" (ByRef i As Integer, _
    ByRef iLast As Integer, _
    ByRef iErr As Integer, _
    ByVal DATLOC As String, _
    ByVal DATNAM As String, _
    ByVal DATID As String, _
    ByVal DATREG1 As String, _
    ByVal DATREG2 As String, _
    ByVal DATREG3 As String, _
    ByVal sCdStamp As String, _
    ByVal LenDATLOC As Integer, _
    ByVal LenDATNAM As Integer, _
    ByVal LenDATID As Integer, _
    ByVal LenDATREG1 As Integer, _
    ByVal LenDATREG2 As Integer, _
    ByVal LenDATREG3 As Integer, _
    ByVal LensCdStamp As Integer)

    ''' <summary>
    ''' The datum list is loaded before any defaults are set, so constructing the object always
    ''' calls into init.dll. Hemisphere, DatumCode and ZFaces stay Nothing until a file is read.
    ''' </summary>
    Sub New()
        GetDatumInfo()
        Me.ProjectionType = "UTM"
        Me.RefX = 0
        Me.RefY = 0
        Me.NX = 0
        Me.NY = 0
        Me.NZ = 0
    End Sub

    Private Sub GetDatumInfo()
        ' Fixed-width space-filled buffers give the native routine room to write each field; Trim
        ' strips the padding afterwards.
        Dim DATLOC As New String(" "c, 20)
        Dim DATNAM As New String(" "c, 52)
        Dim DATREG1 As New String(" "c, 60)
        Dim DATREG2 As New String(" "c, 60)
        Dim DATREG3 As New String(" "c, 60)
        Dim DATID As New String(" "c, 8)
        Dim i As Integer
        Dim iErr, iLast As Integer
        Dim sCdStamp As String = New String(" "c, 10)
        Dim idx As Integer = 1 'starts with 1
        ' This first call is used for the datum count in iLast; the fields it returns for index 1
        ' are fetched again inside the loop.
        init(idx, iLast, iErr, DATLOC, DATNAM, DATID, DATREG1, DATREG2, _
        DATREG3, sCdStamp, Len(DATLOC), Len(DATNAM), Len(DATID), Len(DATREG1), Len(DATREG2), _
        Len(DATREG3), Len(sCdStamp))
        ' The array is zero-based while the routine's index is 1-based, so element i holds datum i
        ' + 1. An iLast of 0 gives an empty array, and the loop does not run.
        ReDim DatumInfoList(iLast - 1)
        For i = 0 To iLast - 1
            idx = i + 1
            init(idx, iLast, iErr, DATLOC, DATNAM, DATID, DATREG1, DATREG2, _
        DATREG3, sCdStamp, Len(DATLOC), Len(DATNAM), Len(DATID), Len(DATREG1), Len(DATREG2), _
        Len(DATREG3), Len(sCdStamp))


            If iErr = 0 Then

                DatumInfoList(i).Continent = Trim(DATLOC)
                DatumInfoList(i).DATUM = Trim(DATNAM)
                ' The three region buffers are trimmed and joined with no separator, so "North"
                ' and "America" become "NorthAmerica".
                DatumInfoList(i).Region = Trim(DATREG1) + Trim(DATREG2) + Trim(DATREG3)
                DatumInfoList(i).DATUMCode = Trim(DATID)
            Else
                ' On the first failing index the user is alerted and the method returns, so
                ' entries from that index on keep their default values.
                MsgBox("Unable to call the INIT dll", MsgBoxStyle.Critical)
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns True when the loop reaches the end of the file, including after the user chose to
    ''' continue past errors. Returns False when the user declines to continue or AssignVar reports
    ''' failure. AbortRead carries this result, and True means reading went on.
    ''' </summary>
    Function Read(ByVal GridFileName As String) As Boolean
        Dim FileContent As String
        Dim lines() As String
        Dim boolValue, AbortRead As Boolean
        Dim n As Integer
        Dim i As Integer
        Dim nErrors As Integer
        Dim Message As String
        Dim VarName As String = ""
        Dim VarVal As String = ""
        Dim AnsMsgBox As String
        AbortRead = True 'Assume file read ok.

        ' Line feeds are removed and the text is split on carriage returns. CR LF and CR-only
        ' endings therefore give one entry per line, while a file with only LF endings becomes a
        ' single entry.
        FileContent = File.ReadAllText(GridFileName)
        FileContent = FileContent.Replace(vbLf, "")
        lines = FileContent.Split(vbCr)

        ' Indexes 0 to 2 hold the dashed line, the title and the second dashed line that
        ' UpdateSharedGridFile writes, so reading starts at the blank line after them.
        i = 3 'Data lines start at 3
        ' The ring and ray indexes restart on each read, but ZFaces is not cleared. Single ZFACE
        ' entries from a second read on the same object are appended to the earlier ones.
        RingsCount = 0
        RaysCount = 0
        While (i < lines.Length)
            If ParseInpData(lines, i, VarName, VarVal, boolValue) Then
                ' An entry with a blank value leaves its field untouched. Len returns a nonzero
                ' length, which VB treats as True.
                If Len(Trim(VarVal)) Then
                    If AssignVar(VarName, VarVal) = False Then Return (False)
                End If
            Else
                ' Each line ParseInpData rejects adds to the count, and accepted lines do not
                ' lower it.
                nErrors += 1
            End If

            i += 1 'Proceed to next line
            ' The prompt appears on the fourth error. Yes resets the count, so four more errors
            ' are needed before asking again; No stops reading with a False result.
            If nErrors > 3 Then 'Allow up to 3 errors.
                Message = "There have been more than 3 errors in the grid File." & _
                "  Input file may not be a CALMET control file.  " & _
                "Do wish to continue reading the file?"
                ' CStr turns the dialog result into its numeric text, and CDbl turns it back for
                ' the comparison with MsgBoxResult.Yes.
                AnsMsgBox = CStr(MsgBox(Message, MsgBoxStyle.YesNo, AppName))
                If CDbl(AnsMsgBox) = MsgBoxResult.Yes Then
                    nErrors = 0
                    AbortRead = True
                Else
                    AbortRead = False
                    Exit While
                End If
            End If
        End While
        Return (AbortRead)
    End Function

    ''' <summary>
    ''' Maps one key to its field and returns True; unmatched keys are ignored. Numeric fields take
    ''' VarVal through implicit conversion, so a value that cannot become a number raises a
    ''' conversion exception rather than a False result.
    ''' </summary>
    Private Function AssignVar(ByVal VarName As String, ByVal VarVal As Object) As Boolean

        Dim i As Integer
        Dim values() As String
        If Trim(VarVal) = "" Then Return True
        Select Case VarName
            Case "IMAP"
                Me.ProjectionType = Trim(VarVal)
            Case "TTMTMSCALE"
                Me.TTMTMSCALE = VarVal
            Case "TTMRLAT0"
                ' Latitude and longitude keys go through ConvLatStringToDbl or ConvLonStringToDbl
                ' rather than a plain numeric conversion.
                Me.TTMRlat0 = ConvLatStringToDbl(VarVal)
            Case "TTMRLON0"
                Me.TTMRLon0 = ConvLonStringToDbl(VarVal)
            Case "IUTMZN"
                Me.UTMZone = VarVal
            Case "LSOHEM"
                Me.Hemisphere = Trim(VarVal)
            Case "LCCRLAT0"
                Me.LCCRLat0 = ConvLatStringToDbl(VarVal)
            Case "LCCRLON0"
                Me.LCCRLon0 = ConvLonStringToDbl(VarVal)
            Case "LCCRLAT1"
                Me.LCCRLat1 = ConvLatStringToDbl(VarVal)
            Case "LCCRLAT2"
                Me.LCCRLat2 = ConvLatStringToDbl(VarVal)
            Case "LCCFEast"
                Me.LCCFEast = VarVal
            Case "LCCFNorth"
                Me.LCCFNorth = VarVal
            Case "TTMFEast"
                Me.TTMFEast = VarVal
            Case "LCCFEast"
                Me.LCCFEast = VarVal
            Case "TTMFNorth"
                Me.TTMFNorth = VarVal
            Case "PSRLAT0"
                Me.PSRlat0 = ConvLatStringToDbl(VarVal)
            Case "PSRLON0"
                Me.PSRLon0 = ConvLonStringToDbl(VarVal)
            Case "PSRLAT1"
                Me.PSRLat1 = ConvLatStringToDbl(VarVal)
            Case "EMRLAT0"
                Me.EMRLat0 = ConvLatStringToDbl(VarVal)
            Case "EMRLON0"
                Me.EMRLon0 = ConvLonStringToDbl(VarVal)
            Case "LAZAFEast"
                Me.LAZAFEast = VarVal
            Case "LAZAFNorth"
                Me.LAZAFNorth = VarVal
            Case "LZRLAT0"
                Me.LZRLat0 = ConvLatStringToDbl(VarVal)
            Case "LZRLON0"
                Me.LZRLon0 = ConvLonStringToDbl(VarVal)
            Case "DATUM"
                Me.DatumCode = Trim(VarVal)
            ' Both the REF and the ORIG key names fill RefX and RefY, while UpdateSharedGridFile
            ' writes them back only as XREFKM and YREFKM.
            Case "XREFKM", "XORIGKM"
                Me.RefX = VarVal
            Case "YREFKM", "YORIGKM"
                Me.RefY = VarVal
            Case "NX"
                Me.NX = CInt(VarVal)
            Case "NY"
                Me.NY = CInt(VarVal)
            Case "NZ"
                Me.NZ = CInt(VarVal)
            Case "NRING"
                ' NRING = 3 gives RingsRadius indexes 0 to 2. DISKM entries must therefore follow
                ' NRING, and a fourth DISKM would index past the end.
                ReDim Me.RingsRadius(CInt(VarVal) - 1)
            Case "NRAYS"
                ReDim Me.RaysAngles(CInt(VarVal) - 1)
            Case "DISKM"
                ' Each DISKM value lands at RingsCount. Three entries fill indexes 0, 1 and 2 and
                ' leave RingsCount at 3; ANGDEG fills RaysAngles the same way.
                Me.RingsRadius(Me.RingsCount) = VarVal
                Me.RingsCount += 1
            Case "ANGDEG"
                Me.RaysAngles(Me.RaysCount) = VarVal
                Me.RaysCount += 1
            Case "IPROC"
                Me.ElevationProcess = VarVal
            Case "DGRIDKM"
                Me.Resolution = VarVal
            Case "XBTZ"
                Me.TimeZone = VarVal
            Case "ZFACE"
                values = Split(VarVal, ",")
                Call FilterList(values)
                ' A list of two or more values replaces ZFaces entirely, while a single value is
                ' appended to whatever ZFaces already holds. For example, "0,20,50" followed by
                ' "100" leaves four faces if all three listed values remain after FilterList.
                If values.Length > 1 Then
                    ReDim Me.ZFaces(values.GetUpperBound(0))
                    For i = 0 To values.Length - 1
                        Me.ZFaces(i) = values(i)
                    Next
                Else
                    If IsNothing(ZFaces) Then
                        ReDim Preserve ZFaces(0)
                    Else
                        ReDim Preserve ZFaces(ZFaces.GetUpperBound(0) + 1)
                    End If
                    ' The appended element is converted from the whole VarVal rather than from
                    ' values(0).
                    ZFaces(ZFaces.GetUpperBound(0)) = VarVal
                End If
        End Select
        Return True
    End Function

    ''' <summary>
    ''' Builds the full text in memory and writes it with one WriteAllText call. A write exception
    ''' is shown to the user and not passed on to the caller.
    ''' </summary>
    Sub UpdateSharedGridFile(ByVal FileName As String)
        Dim data As String = ""
        Dim i As Integer
        ' These four header lines occupy indexes 0 to 3, and Read begins parsing at index 3.
        AddLineTo(data, "-------------------------------------------------------------------------------")
        AddLineTo(data, "GRID(File)")
        AddLineTo(data, "---------------")
        AddLineTo(data, " ")
        ' Every projection case lists the same keys in the same order. Only the selected
        ' projection's keys are wrapped in "!" with field values; the others are "*" lines with
        ' blank or 0.0 values. A ProjectionType outside these six writes none of these keys.
        AddLineTo(data, "! IMAP = " + Me.ProjectionType + "        !")
        Select Case Me.ProjectionType
            Case "UTM"
                AddLineTo(data, "! IUTMZN = " + CStr(Me.UTMZone) + "      !")
                AddLineTo(data, "! LSOHEM = " + Me.Hemisphere + "      !")
                AddLineTo(data, "* LCCRLAT0 =              *")
                AddLineTo(data, "* LCCRLON0 =              *")
                AddLineTo(data, "* LCCRLAT1 =              *")
                AddLineTo(data, "* LCCRLAT2 =              *")
                AddLineTo(data, "* LCCFEast =     *")
                AddLineTo(data, "* LCCFNorth =     *")
                AddLineTo(data, "* TTMRLAT0 =              *")
                AddLineTo(data, "* TTMRLON0 =              *")
                AddLineTo(data, "* TTMFEast =     *")
                AddLineTo(data, "* TTMFNorth =     *")
                AddLineTo(data, "* TTMTMSCALE =     *")
                AddLineTo(data, "* PSRLAT0 =              *")
                AddLineTo(data, "* PSRLON0 =              *")
                AddLineTo(data, "* PSRLAT1 =              *")
                AddLineTo(data, "* EMRLAT0 =              *")
                AddLineTo(data, "* EMRLON0 =              *")
                AddLineTo(data, "* LAZAFEast =0.0     *")
                AddLineTo(data, "* LAZAFNorth =0.0     *")
                AddLineTo(data, "* LZRLAT0 =              *")
                AddLineTo(data, "* LZRLON0 =              *")

            Case "LCC"
                AddLineTo(data, "* IUTMZN =               *")
                AddLineTo(data, "* LSOHEM =               *")
                AddLineTo(data, "! LCCRLAT0 = " + CStr(Me.LCCRLat0) + "    !")
                AddLineTo(data, "! LCCRLON0 = " + CStr(Me.LCCRLon0) + "   !")
                AddLineTo(data, "! LCCRLAT1 = " + CStr(Me.LCCRLat1) + "   !")
                AddLineTo(data, "! LCCRLAT2 = " + CStr(Me.LCCRLat2) + "   !")
                AddLineTo(data, "! LCCFEast = " + CStr(Me.LCCFEast) + " !")
                AddLineTo(data, "! LCCFNorth = " + CStr(Me.LCCFNorth) + "  !")
                AddLineTo(data, "* TTMRLAT0 =              *")
                AddLineTo(data, "* TTMRLON0 =              *")
                AddLineTo(data, "* TTMFEast =0.0     *")
                AddLineTo(data, "* TTMFNorth =0.0     *")
                AddLineTo(data, "* TTMTMSCALE =     *")
                AddLineTo(data, "* PSRLAT0 =              *")
                AddLineTo(data, "* PSRLON0 =              *")
                AddLineTo(data, "* PSRLAT1 =              *")
                AddLineTo(data, "* EMRLAT0 =              *")
                AddLineTo(data, "* EMRLON0 =              *")
                AddLineTo(data, "* LAZAFEast =0.0     *")
                AddLineTo(data, "* LAZAFNorth =0.0     *")
                AddLineTo(data, "* LZRLAT0 =              *")
                AddLineTo(data, "* LZRLON0 =              *")

            Case "TTM"
                AddLineTo(data, "* IUTMZN =               *")
                AddLineTo(data, "* LSOHEM =               *")
                AddLineTo(data, "* LCCRLAT0 =              *")
                AddLineTo(data, "* LCCRLON0 =              *")
                AddLineTo(data, "* LCCRLAT1 =              *")
                AddLineTo(data, "* LCCRLAT2 =              *")
                AddLineTo(data, "* LCCFEast =     *")
                AddLineTo(data, "* LCCFNorth =     *")
                AddLineTo(data, "! TTMRLAT0 = " + CStr(Me.TTMRlat0) + "   !")
                AddLineTo(data, "! TTMRLON0 = " + CStr(Me.TTMRLon0) + "   !")
                AddLineTo(data, "! TTMFEast = " + CStr(Me.TTMFEast) + "   !")
                AddLineTo(data, "! TTMFNorth = " + CStr(Me.TTMFNorth) + "   !")
                AddLineTo(data, "! TTMTMSCALE = " + CStr(Me.TTMTMSCALE) + "   !")
                AddLineTo(data, "* PSRLAT0 =              *")
                AddLineTo(data, "* PSRLON0 =              *")
                AddLineTo(data, "* PSRLAT1 =              *")
                AddLineTo(data, "* EMRLAT0 =              *")
                AddLineTo(data, "* EMRLON0 =              *")
                AddLineTo(data, "* LAZAFEast =0.0     *")
                AddLineTo(data, "* LAZAFNorth =0.0     *")
                AddLineTo(data, "* LZRLAT0 =              *")
                AddLineTo(data, "* LZRLON0 =              *")

            Case "PS"
                AddLineTo(data, "* IUTMZN =               *")
                AddLineTo(data, "* LSOHEM =               *")
                AddLineTo(data, "* LCCRLAT0 =              *")
                AddLineTo(data, "* LCCRLON0 =              *")
                AddLineTo(data, "* LCCRLAT1 =              *")
                AddLineTo(data, "* LCCRLAT2 =              *")
                AddLineTo(data, "* LCCFEast =     *")
                AddLineTo(data, "* LCCFNorth =     *")
                AddLineTo(data, "* TTMRLAT0 =              *")
                AddLineTo(data, "* TTMRLON0 =              *")
                AddLineTo(data, "* TTMFEast =     *")
                AddLineTo(data, "* TTMFNorth =     *")
                AddLineTo(data, "* TTMTMSCALE =     *")
                AddLineTo(data, "! PSRLAT0 =  " + CStr(Me.PSRlat0) + "  !")
                AddLineTo(data, "! PSRLON0 =  " + CStr(Me.PSRLon0) + " !")
                AddLineTo(data, "! PSRLAT1 =  " + CStr(Me.PSRLat1) + " !")
                AddLineTo(data, "* EMRLAT0 =              *")
                AddLineTo(data, "* EMRLON0 =              *")
                AddLineTo(data, "* LAZAFEast =0.0     *")
                AddLineTo(data, "* LAZAFNorth =0.0     *")
                AddLineTo(data, "* LZRLAT0 =              *")
                AddLineTo(data, "* LZRLON0 =              *")

            Case "EM"
                AddLineTo(data, "* IUTMZN =               *")
                AddLineTo(data, "* LSOHEM =               *")
                AddLineTo(data, "* LCCRLAT0 =              *")
                AddLineTo(data, "* LCCRLON0 =              *")
                AddLineTo(data, "* LCCRLAT1 =              *")
                AddLineTo(data, "* LCCRLAT2 =              *")
                AddLineTo(data, "* LCCFEast =     *")
                AddLineTo(data, "* LCCFNorth =     *")
                AddLineTo(data, "* TTMRLAT0 =              *")
                AddLineTo(data, "* TTMRLON0 =              *")
                AddLineTo(data, "* TTMFEast =     *")
                AddLineTo(data, "* TTMFNorth =     *")
                AddLineTo(data, "* TTMTMSCALE =     *")
                AddLineTo(data, "* PSRLAT0 =              *")
                AddLineTo(data, "* PSRLON0 =              *")
                AddLineTo(data, "* PSRLAT1 =              *")
                AddLineTo(data, "! EMRLAT0 = " + CStr(Me.EMRLat0) + "  !")
                AddLineTo(data, "! EMRLON0 = " + CStr(Me.EMRLon0) + "  !")
                AddLineTo(data, "* LAZAFEast =0.0     *")
                AddLineTo(data, "* LAZAFNorth =0.0     *")
                AddLineTo(data, "* LZRLAT0 =              *")
                AddLineTo(data, "* LZRLON0 =              *")
            Case "LAZA"
                AddLineTo(data, "* IUTMZN =               *")
                AddLineTo(data, "* LSOHEM =               *")
                AddLineTo(data, "* LCCRLAT0 =              *")
                AddLineTo(data, "* LCCRLON0 =              *")
                AddLineTo(data, "* LCCRLAT1 =              *")
                AddLineTo(data, "* LCCRLAT2 =              *")
                AddLineTo(data, "* LCCFEast =     *")
                AddLineTo(data, "* LCCFNorth =     *")
                AddLineTo(data, "* TTMRLAT0 =              *")
                AddLineTo(data, "* TTMRLON0 =              *")
                AddLineTo(data, "* TTMFEast =     *")
                AddLineTo(data, "* TTMFNorth =     *")
                AddLineTo(data, "* TTMTMSCALE =     *")
                AddLineTo(data, "* PSRLAT0 =              *")
                AddLineTo(data, "* PSRLON0 =              *")
                AddLineTo(data, "* PSRLAT1 =              *")
                AddLineTo(data, "* EMRLAT0 =              *")
                AddLineTo(data, "* EMRLON0 =              *")
                AddLineTo(data, "! LAZAFEast = " + CStr(Me.LAZAFEast) + " !")
                AddLineTo(data, "! LAZAFNorth = " + CStr(Me.LAZAFNorth) + " !")
                ' These LZR keys are written from the LZR fields, where AssignVar stores LZRLAT0
                ' and LZRLON0.
                AddLineTo(data, "! LZRLAT0 = " + CStr(Me.LZRLat0) + "  !")
                AddLineTo(data, "! LZRLON0 = " + CStr(Me.LZRLon0) + "  !")
        End Select
        ' These keys follow in every case and use the fields as they stand, so the constructor's
        ' zero origin and counts appear if nothing was read.
        AddLineTo(data, "! DATUM = " + Me.DatumCode + "   !")
        AddLineTo(data, "! XREFKM = " + CStr(Me.RefX) + "   !")
        AddLineTo(data, "! YREFKM = " + CStr(Me.RefY) + "   !")
        AddLineTo(data, "! NX = " + CStr(Me.NX) + "     !")
        AddLineTo(data, "! NY = " + CStr(Me.NY) + "     !")
        AddLineTo(data, "! NZ = " + CStr(Me.NZ) + "     !")
        AddLineTo(data, "!  DGRIDKM = " + CStr(Me.Resolution) + "     !")
        AddLineTo(data, "! XBTZ = " + CStr(Me.TimeZone) + "    !")
        ' Writes one ZFACE line per element; Read appends single-value ZFACE entries one by one.
        If Not IsNothing(ZFaces) Then
            For i = 0 To ZFaces.GetUpperBound(0)
                AddLineTo(data, "!ZFACE = " + CStr(Me.ZFaces(i)) + " !")
            Next
        Else
            ' With no faces stored, a placeholder line with no value is written instead.
            AddLineTo(data, "*ZFACE =      *")
        End If
        Try
            File.WriteAllText(FileName, data)
        Catch e As System.Exception
            MsgBox(e.Message)
        End Try


    End Sub


End Class
