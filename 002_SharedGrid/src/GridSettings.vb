''' <summary>
''' Holds the grid and map projection settings kept in a shared text control file, and moves them
''' between that file and public fields. Construction first loads the datum table from the native
''' init routine into DatumInfoList, then sets a UTM projection and zero sizes and origin as
''' defaults. Read splits the file into lines and hands each one to ParseInpData. AssignVar then
''' routes each name and value pair into the matching field, and Read asks the user whether to go on
''' when parse failures pile up. UpdateSharedGridFile goes the other way and writes the current
''' fields back out. Only the keys of the selected projection carry values there.
''' </summary>
Public Class GridSettings
    ''' <summary>
    ''' Grid cell counts along x, y and z. A value of zero or less makes UpdateSharedGridFile write
    ''' that key as a starred placeholder, and NZ also caps how far single-valued ZFACE entries can
    ''' grow ZFaces.
    ''' </summary>
    Public NX As Long
    Public NY As Long
    Public NZ As Long
    ''' <summary>
    ''' Sized by an NRING entry, then filled in file order by DISKM entries, with RingsCount as the
    ''' next free slot.
    ''' </summary>
    Public RingsRadius() As Double
    ''' <summary>
    ''' Sized by an NRAYS entry, then filled in file order by ANGDEG entries, with RaysCount as the
    ''' next free slot.
    ''' </summary>
    Public RaysAngles() As Double
    ''' <summary>
    ''' Both counters are reset to zero at the start of Read and advanced by AssignVar after each
    ''' stored value.
    ''' </summary>
    Public RingsCount As Long
    Public RaysCount As Long
    Public ElevationProcess As Integer
    ''' <summary>
    ''' Either replaced whole by one comma separated ZFACE entry, or grown one slot per
    ''' single-valued ZFACE entry up to NZ + 1 slots.
    ''' </summary>
    Public ZFaces() As Double
    ''' <summary>
    ''' Chooses which projection block UpdateSharedGridFile fills with values. The writer recognises
    ''' UTM, LCC, TTM, PS, EM and LAZA; any other text gets no projection keys at all.
    ''' </summary>
    Public ProjectionType As String
    Public UTMZone As Integer
    ''' <summary>
    ''' Set from either an LSOHEM or a UTMHEM entry, and always written back as LSOHEM.
    ''' </summary>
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
    ''' <summary>
    ''' The LZRLAT0 and LZRLON0 entries are read into these two fields, and the LAZA block of the
    ''' writer reads them back from here.
    ''' </summary>
    Public LAZARLat0 As Double
    Public LAZARLon0 As Double
    Public LAZAFEast As Double
    Public LAZAFNorth As Double
    Public LZRLat0 As Double
    Public LZRLon0 As Double
    Public Resolution As Double
    ''' <summary>
    ''' Filled from XREFKM or XORIGKM for RefX and from YREFKM or YORIGKM for RefY, and always
    ''' written back under the XREFKM and YREFKM keys.
    ''' </summary>
    Public RefX As Double
    Public RefY As Double
    Public DatumCode As String
    Public TimeZone As Double
    ''' <summary>
    ''' Holds one entry per datum record returned by the native init routine and is loaded once, in
    ''' the constructor.
    ''' </summary>
    Public DatumInfoList() As DatumInfo

    Public Sub New()
        ' Datum loading runs first and can show a message box if the native call reports an error.
        ' The defaults below are set after it returns in either case.
        GetDatumInfo()
        Me.ProjectionType = "UTM"
        Me.RefX = 0
        Me.RefY = 0
        Me.NX = 0
        Me.NY = 0
        Me.NZ = 0
    End Sub


    ''' <summary>
    ''' Native routine called with a 1-based record index. It hands back the record count through
    ''' iLast and a status through iErr, where zero means success, and writes into the string
    ''' buffers whose widths follow as the Len arguments.
    ''' </summary>
    Private Declare Sub init Lib "init.dll" (ByRef i As Integer, ByRef iLast As Integer, _
                            ByRef iErr As Integer, ByVal DATLOC As String, _
                            ByVal DATNAM As String, ByVal DATID As String, _
                            ByVal DATREG1 As String, ByVal DATREG2 As String, _
                            ByVal DATREG3 As String, ByVal sCdStamp As String, _
                            ByVal LenDATLOC As Integer, ByVal LenDATNAM As Integer, ByVal LenDATID As Integer, _
                            ByVal LenDATREG1 As Integer, ByVal LenDATREG2 As Integer, ByVal _
                            LenDATREG3 As Integer, ByVal LensCdStamp As Integer)


    Private Sub GetDatumInfo()
        '---------------------------------------------------
        'Purpose: This calls the init.dll and puts the Datum info from the LCDS into DatumInfoList() as array of DatumInfo structures
        '---------------------------------------------------
        Dim DATLOC As String
        Dim DATNAM As String
        Dim DATREG1 As String
        Dim DATREG2 As String
        Dim DATREG3 As String
        Dim iErr As Integer
        Dim i As Integer
        Dim DATID As String

        '*************************
        'init code from initdat.for and test.for ********************
        DATLOC = New String(" ", 20)
        DATNAM = New String(" ", 52)
        DATID = New String(" ", 8)
        DATREG1 = New String(" ", 60)
        DATREG2 = New String(" ", 60)
        DATREG3 = New String(" ", 60)
        Dim sCdStamp As String = New String(" ", 10)


        ' This first call asks for record 1 mainly to learn the record count, which comes back in
        ' i. If i comes back as 0, DatumInfoList becomes an empty array and the loop body never
        ' runs.
        init(1, i, iErr, DATLOC, DATNAM, DATID, DATREG1, DATREG2, DATREG3, sCdStamp, Len(DATLOC), Len(DATNAM), Len(DATID), Len(DATREG1), Len(DATREG2), Len(DATREG3), Len(sCdStamp))
        ReDim DatumInfoList(i - 1)
        For n As Integer = 0 To i - 1
            ' The routine's records are 1-based and DatumInfoList is 0-based, hence n + 1. The
            ' same buffers are reused on every call, so each field is copied out before the next
            ' call overwrites it.
            init(n + 1, i, iErr, DATLOC, DATNAM, DATID, DATREG1, DATREG2, DATREG3, sCdStamp, Len(DATLOC), Len(DATNAM), Len(DATID), Len(DATREG1), Len(DATREG2), Len(DATREG3), Len(sCdStamp))
            If iErr = 0 Then
                DatumInfoList(n).Continent = Trim(DATLOC)
                DatumInfoList(n).DATUM = Trim(DATNAM)
                ' The three region buffers are trimmed separately and joined with no separator
                ' between them.
                DatumInfoList(n).Region = (Trim(DATREG1) & Trim(DATREG2)) & Trim(DATREG3)
                DatumInfoList(n).DATUMCode = Trim(DATID)
            Else
                ' On the first failing record the loop stops. Entries copied so far stay filled,
                ' and the rest keep default empty values.
                MsgBox("Unable to call the INIT dll", MsgBoxStyle.Critical)
                Exit Sub
            End If
        Next
    End Sub

    Public Function Read(ByVal GridFileName As String) As Boolean

        Dim strarr(), sLine As String
        Dim iLine, iErrors As Integer
        Dim bOK As Boolean
        Dim sMsg, sResponse As String
        Dim VarVal As Boolean
        Dim Varname As String = ""
        Dim fVarVal As String = ""
        bOK = True
        ' Removing line feeds and then splitting on carriage returns gives one element per line
        ' for CR LF or CR-only files. A file that uses bare line feeds comes through as a single
        ' element.
        sLine = System.IO.File.ReadAllText(GridFileName)
        sLine = sLine.Replace(ControlChars.Lf, "")

        strarr = sLine.Split(ControlChars.Cr)
        ' Parsing starts at array index 3, so elements 0 to 2 are never examined.
        iLine = 3   'The first 2 lines of the file don't contain grid info
        ' These counters must be reset before any DISKM or ANGDEG entry is stored, because
        ' AssignVar uses them as write positions.
        RingsCount = 0
        RaysCount = 0
        Do While iLine < strarr.Length
            ' A True result with a non-blank value is stored through AssignVar, and a True result
            ' with a blank value is skipped silently. A False result counts as one error.
            If ParseInpData(strarr, iLine, Varname, fVarVal, VarVal) = True Then
                If Len(Trim(fVarVal)) Then
                    ' A conversion failure inside AssignVar, such as text in a numeric field,
                    ' raises an exception out of Read instead of producing a False return here.
                    If Not AssignVar(Varname, fVarVal) Then Return False
                End If
            Else
                iErrors = iErrors + 1
            End If
            iLine = iLine + 1
            'If more than 3 errors detected, ask ther user if they want to continue reading the Calmet.inp file
            If iErrors > 3 Then
                sMsg = "There have been more than 3 errors in the grid File.  Input file may not be a CALMET control file.  Do wish to continue reading the file?"
                sResponse = MsgBox(sMsg, MsgBoxStyle.YesNo, AppName)
                If sResponse = vbYes Then
                    iErrors = 0 'user wants to read through the whole file.
                    bOK = True
                Else    'user wants to stop reading the Calmet.inp file
                    bOK = False
                    Exit Do
                End If
            End If
        Loop
        ' Reaching the last line returns True even if up to three failures were counted since the
        ' last prompt.
        Return bOK 'read through the whole file without any noticeable problem.
    End Function

    ''' <summary>
    ''' Maps one key from the file to its field. Keys not listed in the Select fall through
    ''' untouched, and the function still returns True. Numeric fields rely on late-bound conversion
    ''' of the string value.
    ''' </summary>
    Private Function AssignVar(ByVal VarName As String, ByVal VarVal As Object) As Boolean
        '**********************************************************************************
        '   This  is a central procedure for assigning values to variables.
        '       INPUT ARGUMENTS: 
        '           VARNAME - the variables name that needs to be assigned a value
        '           VARVAL - the value that needs to be assigned to the variable
        '**********************************************************************************
        Dim i As Integer
        Dim arr() As String

        ' A blank value leaves the field unchanged.
        If Trim(VarVal) = "" Then Return True
        Select Case VarName
            Case "IMAP"
                Me.ProjectionType = Trim(VarVal)
            Case "IUTMZN"
                Me.UTMZone = VarVal
            Case "LSOHEM", "UTMHEM"
                Me.Hemisphere = Trim(VarVal)
            Case "LCCRLAT0"
                ' Latitude and longitude keys go through the Utils string converters, while false
                ' eastings, northings and the scale are converted straight from the text.
                Me.LCCRLat0 = Utils.ConvLatStringToDbl(VarVal)
            Case "LCCRLON0"
                Me.LCCRLon0 = Utils.ConvLonStringToDbl(VarVal)
            Case "LCCRLAT1"
                Me.LCCRLat1 = Utils.ConvLatStringToDbl(VarVal)
            Case "LCCRLAT2"
                Me.LCCRLat2 = Utils.ConvLatStringToDbl(VarVal)
            Case "LCCFEAST"
                Me.LCCFEast = VarVal
            Case "LCCFNORTH"
                Me.LCCFNorth = VarVal
            Case "TTMFEAST"
                Me.TTMFEast = VarVal
            Case "TTMRLAT0"
                Me.TTMRlat0 = Utils.ConvLatStringToDbl(VarVal)
            Case "TTMRLON0"
                Me.TTMRLon0 = Utils.ConvLonStringToDbl(VarVal)
            Case "TTMTMSCALE"
                Me.TTMTMSCALE = VarVal
            Case "TTMFNORTH"
                Me.TTMFNorth = VarVal
            Case "PSRLAT0"
                Me.PSRlat0 = Utils.ConvLatStringToDbl(VarVal)
            Case "PSRLON0"
                Me.PSRLon0 = Utils.ConvLonStringToDbl(VarVal)
            Case "PSRLAT1"
                Me.PSRLat1 = Utils.ConvLatStringToDbl(VarVal)
            Case "EMRLAT0"
                Me.EMRLat0 = Utils.ConvLatStringToDbl(VarVal)
            Case "EMRLON0"
                Me.EMRLon0 = Utils.ConvLonStringToDbl(VarVal)
            Case "LAZAFEAST"
                Me.LAZAFEast = VarVal
            Case "LAZAFNORTH"
                Me.LAZAFNorth = VarVal
            ' The LZR keys fill the LAZAR fields, which is where the writer reads them from.
            Case "LZRLAT0"
                Me.LAZARLat0 = Utils.ConvLatStringToDbl(VarVal)
            Case "LZRLON0"
                Me.LAZARLon0 = Utils.ConvLonStringToDbl(VarVal)
            Case "DATUM"
                DatumCode = Trim(VarVal)
            Case "XREFKM", "XORIGKM"
                Me.RefX = VarVal
            Case "YREFKM", "YORIGKM"
                Me.RefY = VarVal
            Case "NX"
                ' CInt rounds a decimal value to the nearest integer, with halves going to even,
                ' so 10.5 becomes 10 and 11.5 becomes 12.
                Me.NX = CInt(VarVal)
            Case "NY"
                Me.NY = CInt(VarVal)
            Case "NZ"
                ' Each NZ entry discards any ZFACE values gathered so far and leaves one slot
                ' ready for single-valued ZFACE entries, so NZ must come before them in the file.
                Me.NZ = CInt(VarVal)
                ReDim ZFaces(0)
            ' NRING and NRAYS must come before their DISKM and ANGDEG entries. A DISKM before
            ' NRING, or more DISKM entries than NRING allows, raises an exception; for example
            ' NRING = 3 gives slots 0 to 2, so a fourth DISKM fails.
            Case "NRING"
                ReDim RingsRadius(CInt(VarVal) - 1)
            Case "NRAYS"
                ReDim RaysAngles(CInt(VarVal) - 1)
            Case "DISKM"
                RingsRadius(RingsCount) = VarVal
                RingsCount = RingsCount + 1
            Case "ANGDEG"
                RaysAngles(RaysCount) = VarVal
                RaysCount = RaysCount + 1
            Case "IPROC"
                Me.ElevationProcess = VarVal
            Case "DGRIDKM"
                Resolution = VarVal
            Case "XBTZ"
                Me.TimeZone = VarVal
            Case "ZFACE"
                ' A comma separated value is split and passed through Utils.FilterList before its
                ' length is checked.
                arr = Split(VarVal, ",")
                Call Utils.FilterList(arr)
                ' With two or more items the array is replaced outright, with one element per item
                ' in order.
                If arr.Length > 1 Then
                    ReDim Me.ZFaces(arr.GetUpperBound(0))
                    For i = 0 To arr.Length - 1
                        Me.ZFaces(i) = arr(i)
                    Next
                Else
                    ' A single value goes into the last slot, and the array grows by one only
                    ' while its upper bound is below NZ. With NZ = 2, the first value fills slot 0
                    ' and the array grows to two slots, and the second fills slot 1 and it grows
                    ' to three. The third fills slot 2 and growth stops, so any further values
                    ' overwrite slot 2.
                    i = ZFaces.GetUpperBound(0)
                    ZFaces(ZFaces.GetUpperBound(0)) = VarVal
                    If ZFaces.GetUpperBound(0) < Me.NZ Then
                        ReDim Preserve ZFaces(ZFaces.GetUpperBound(0) + 1)
                    End If
                End If
        End Select
        Return True
    End Function

    ''' <summary>
    ''' Rebuilds the whole grid section as text in memory, then replaces the entire file in one
    ''' write.
    ''' </summary>
    Public Sub UpdateSharedGridFile(ByVal FileName As String)
        '----------------------------------------------------------------------------------
        'Purpose:   writes out shared parameters to the Calmet.inp file
        '----------------------------------------------------------------------------------
        Dim sCalmetinp As String
        Dim i As Integer
        Dim ex As Exception

        sCalmetinp = ""
        AddLineTo(sCalmetinp, "-------------------------------------------------------------------------------")
        AddLineTo(sCalmetinp, "                           GRID(File)")
        AddLineTo(sCalmetinp, "                        ---------------")
        AddLineTo(sCalmetinp, " ")
        AddLineTo(sCalmetinp, "! IMAP = " & Me.ProjectionType & "        !")
        ' Inside the projection block, keys of the selected projection are written between ! marks
        ' with values, and keys of every other projection are written between * marks with blank
        ' or 0.0 values. Only the TTM block writes TTMTMSCALE.
        Select Case Me.ProjectionType
            Case "UTM"
                ' The UTM zone and hemisphere are written exactly as stored, with no formatting.
                AddLineTo(sCalmetinp, "! IUTMZN = " & Me.UTMZone & "      !")
                AddLineTo(sCalmetinp, "! LSOHEM = " & Me.Hemisphere & "      !")
                AddLineTo(sCalmetinp, "* LCCRLAT0 =              *")
                AddLineTo(sCalmetinp, "* LCCRLON0 =              *")
                AddLineTo(sCalmetinp, "* LCCRLAT1 =              *")
                AddLineTo(sCalmetinp, "* LCCRLAT2 =              *")
                AddLineTo(sCalmetinp, "* LCCFEast =     *")
                AddLineTo(sCalmetinp, "* LCCFNorth =     *")
                AddLineTo(sCalmetinp, "* TTMRLAT0 =              *")
                AddLineTo(sCalmetinp, "* TTMRLON0 =              *")
                AddLineTo(sCalmetinp, "* TTMFEast =     *")
                AddLineTo(sCalmetinp, "* TTMFNorth =     *")
                AddLineTo(sCalmetinp, "* PSRLAT0 =              *")
                AddLineTo(sCalmetinp, "* PSRLON0 =              *")
                AddLineTo(sCalmetinp, "* PSRLAT1 =              *")
                AddLineTo(sCalmetinp, "* EMRLAT0 =              *")
                AddLineTo(sCalmetinp, "* EMRLON0 =              *")
                AddLineTo(sCalmetinp, "* LAZAFEast =0.0     *")
                AddLineTo(sCalmetinp, "* LAZAFNorth =0.0     *")
                AddLineTo(sCalmetinp, "* LZRLAT0 =              *")
                AddLineTo(sCalmetinp, "* LZRLON0 =              *")
            Case "LCC"
                AddLineTo(sCalmetinp, "* IUTMZN =               *")
                AddLineTo(sCalmetinp, "* LSOHEM =               *")
                ' Signed degrees are written as a magnitude with a hemisphere letter, as for every
                ' projection. For example, -33.5 becomes 33.5S and -97 becomes 97W.
                If Me.LCCRLat0 < 0 Then
                    AddLineTo(sCalmetinp, "! LCCRLAT0 = " & -Me.LCCRLat0 & "S    !")
                Else
                    AddLineTo(sCalmetinp, "! LCCRLAT0 = " & Me.LCCRLat0 & "N    !")
                End If

                If Me.LCCRLon0 < 0 Then
                    AddLineTo(sCalmetinp, "! LCCRLON0 = " & -Me.LCCRLon0 & "W   !")
                Else
                    AddLineTo(sCalmetinp, "! LCCRLON0 = " & Me.LCCRLon0 & "E   !")
                End If

                If Me.LCCRLat1 < 0 Then
                    AddLineTo(sCalmetinp, "! LCCRLAT1 = " & -Me.LCCRLat1 & "S   !")
                Else
                    AddLineTo(sCalmetinp, "! LCCRLAT1 = " & Me.LCCRLat1 & "N   !")
                End If

                If Me.LCCRLat2 < 0 Then
                    AddLineTo(sCalmetinp, "! LCCRLAT2 = " & -Me.LCCRLat2 & "S   !")
                Else
                    AddLineTo(sCalmetinp, "! LCCRLAT2 = " & Me.LCCRLat2 & "N   !")
                End If

                AddLineTo(sCalmetinp, "! LCCFEast = " & Me.LCCFEast & " !")
                AddLineTo(sCalmetinp, "! LCCFNorth = " & Me.LCCFNorth & "  !")
                AddLineTo(sCalmetinp, "* TTMRLAT0 =              *")
                AddLineTo(sCalmetinp, "* TTMRLON0 =              *")
                AddLineTo(sCalmetinp, "* TTMFEast =0.0     *")
                AddLineTo(sCalmetinp, "* TTMFNorth =0.0     *")
                AddLineTo(sCalmetinp, "* PSRLAT0 =              *")
                AddLineTo(sCalmetinp, "* PSRLON0 =              *")
                AddLineTo(sCalmetinp, "* PSRLAT1 =              *")
                AddLineTo(sCalmetinp, "* EMRLAT0 =              *")
                AddLineTo(sCalmetinp, "* EMRLON0 =              *")
                AddLineTo(sCalmetinp, "* LAZAFEast =0.0     *")
                AddLineTo(sCalmetinp, "* LAZAFNorth =0.0     *")
                AddLineTo(sCalmetinp, "* LZRLAT0 =              *")
                AddLineTo(sCalmetinp, "* LZRLON0 =              *")
            Case "TTM"
                AddLineTo(sCalmetinp, "* IUTMZN =               *")
                AddLineTo(sCalmetinp, "* LSOHEM =               *")
                AddLineTo(sCalmetinp, "* LCCRLAT0 =              *")
                AddLineTo(sCalmetinp, "* LCCRLON0 =              *")
                AddLineTo(sCalmetinp, "* LCCRLAT1 =              *")
                AddLineTo(sCalmetinp, "* LCCRLAT2 =              *")
                AddLineTo(sCalmetinp, "* LCCFEast =     *")
                AddLineTo(sCalmetinp, "* LCCFNorth =     *")
                ' The TTM, PS, EM and LAZA coordinates are formatted through the Utils converters,
                ' unlike the inline sign handling in the LCC block.
                AddLineTo(sCalmetinp, "! TTMRLAT0 = " & Utils.ConvLatDblToString(Me.TTMRlat0) & "   !")
                AddLineTo(sCalmetinp, "! TTMRLON0 = " & Utils.ConvLonDblToString(Me.TTMRLon0) & "   !")
                AddLineTo(sCalmetinp, "! TTMFEast = " & Me.TTMFEast & "   !")
                AddLineTo(sCalmetinp, "! TTMFNorth = " & Me.TTMFNorth & "   !")
                AddLineTo(sCalmetinp, "! TTMTMSCALE = " & Me.TTMTMSCALE & "   !")
                AddLineTo(sCalmetinp, "* PSRLAT0 =              *")
                AddLineTo(sCalmetinp, "* PSRLON0 =              *")
                AddLineTo(sCalmetinp, "* PSRLAT1 =              *")
                AddLineTo(sCalmetinp, "* EMRLAT0 =              *")
                AddLineTo(sCalmetinp, "* EMRLON0 =              *")
                AddLineTo(sCalmetinp, "* LAZAFEast =0.0     *")
                AddLineTo(sCalmetinp, "* LAZAFNorth =0.0     *")
                AddLineTo(sCalmetinp, "* LZRLAT0 =              *")
                AddLineTo(sCalmetinp, "* LZRLON0 =              *")
            Case "PS"
                AddLineTo(sCalmetinp, "* IUTMZN =               *")
                AddLineTo(sCalmetinp, "* LSOHEM =               *")
                AddLineTo(sCalmetinp, "* LCCRLAT0 =              *")
                AddLineTo(sCalmetinp, "* LCCRLON0 =              *")
                AddLineTo(sCalmetinp, "* LCCRLAT1 =              *")
                AddLineTo(sCalmetinp, "* LCCRLAT2 =              *")
                AddLineTo(sCalmetinp, "* LCCFEast =     *")
                AddLineTo(sCalmetinp, "* LCCFNorth =     *")
                AddLineTo(sCalmetinp, "* TTMRLAT0 =              *")
                AddLineTo(sCalmetinp, "* TTMRLON0 =              *")
                AddLineTo(sCalmetinp, "* TTMFEast =     *")
                AddLineTo(sCalmetinp, "* TTMFNorth =     *")
                AddLineTo(sCalmetinp, "! PSRLAT0 =  " & Utils.ConvLatDblToString(Me.PSRlat0) & "  !")
                AddLineTo(sCalmetinp, "! PSRLON0 =  " & Utils.ConvLonDblToString(Me.PSRLon0) & " !")
                AddLineTo(sCalmetinp, "! PSRLAT1 =  " & Utils.ConvLatDblToString(Me.PSRLat1) & " !")
                AddLineTo(sCalmetinp, "* EMRLAT0 =              *")
                AddLineTo(sCalmetinp, "* EMRLON0 =              *")
                AddLineTo(sCalmetinp, "* LAZAFEast =0.0     *")
                AddLineTo(sCalmetinp, "* LAZAFNorth =0.0     *")
                AddLineTo(sCalmetinp, "* LZRLAT0 =              *")
                AddLineTo(sCalmetinp, "* LZRLON0 =              *")
            Case "EM"
                AddLineTo(sCalmetinp, "* IUTMZN =               *")
                AddLineTo(sCalmetinp, "* LSOHEM =               *")
                AddLineTo(sCalmetinp, "* LCCRLAT0 =              *")
                AddLineTo(sCalmetinp, "* LCCRLON0 =              *")
                AddLineTo(sCalmetinp, "* LCCRLAT1 =              *")
                AddLineTo(sCalmetinp, "* LCCRLAT2 =              *")
                AddLineTo(sCalmetinp, "* LCCFEast =     *")
                AddLineTo(sCalmetinp, "* LCCFNorth =     *")
                AddLineTo(sCalmetinp, "* TTMRLAT0 =              *")
                AddLineTo(sCalmetinp, "* TTMRLON0 =              *")
                AddLineTo(sCalmetinp, "* TTMFEast =     *")
                AddLineTo(sCalmetinp, "* TTMFNorth =     *")
                AddLineTo(sCalmetinp, "* PSRLAT0 =              *")
                AddLineTo(sCalmetinp, "* PSRLON0 =              *")
                AddLineTo(sCalmetinp, "* PSRLAT1 =              *")
                AddLineTo(sCalmetinp, "! EMRLAT0 = " & Utils.ConvLatDblToString(Me.EMRLat0) & "  !")
                AddLineTo(sCalmetinp, "! EMRLON0 = " & Utils.ConvLonDblToString(Me.EMRLon0) & "  !")
                AddLineTo(sCalmetinp, "* LAZAFEast =0.0     *")
                AddLineTo(sCalmetinp, "* LAZAFNorth =0.0     *")
                AddLineTo(sCalmetinp, "* LZRLAT0 =              *")
                AddLineTo(sCalmetinp, "* LZRLON0 =              *")
            Case "LAZA"
                AddLineTo(sCalmetinp, "* IUTMZN =               *")
                AddLineTo(sCalmetinp, "* LSOHEM =               *")
                AddLineTo(sCalmetinp, "* LCCRLAT0 =              *")
                AddLineTo(sCalmetinp, "* LCCRLON0 =              *")
                AddLineTo(sCalmetinp, "* LCCRLAT1 =              *")
                AddLineTo(sCalmetinp, "* LCCRLAT2 =              *")
                AddLineTo(sCalmetinp, "* LCCFEast =     *")
                AddLineTo(sCalmetinp, "* LCCFNorth =     *")
                AddLineTo(sCalmetinp, "* TTMRLAT0 =              *")
                AddLineTo(sCalmetinp, "* TTMRLON0 =              *")
                AddLineTo(sCalmetinp, "* TTMFEast =     *")
                AddLineTo(sCalmetinp, "* TTMFNorth =     *")
                AddLineTo(sCalmetinp, "* PSRLAT0 =              *")
                AddLineTo(sCalmetinp, "* PSRLON0 =              *")
                AddLineTo(sCalmetinp, "* PSRLAT1 =              *")
                AddLineTo(sCalmetinp, "* EMRLAT0 =              *")
                AddLineTo(sCalmetinp, "* EMRLON0 =              *")
                AddLineTo(sCalmetinp, "! LAZAFEast = " & Me.LAZAFEast & " !")
                AddLineTo(sCalmetinp, "! LAZAFNorth = " & Me.LAZAFNorth & " !")
                AddLineTo(sCalmetinp, "! LZRLAT0 = " & Utils.ConvLatDblToString(Me.LAZARLat0) & "  !")
                AddLineTo(sCalmetinp, "! LZRLON0 = " & Utils.ConvLonDblToString(Me.LAZARLon0) & "  !")
        End Select
        ' The shared keys follow every projection block, so an unrecognised ProjectionType still
        ' gets these lines.
        AddLineTo(sCalmetinp, "! DATUM = " & Me.DatumCode & "   !")
        AddLineTo(sCalmetinp, "! XREFKM = " & Me.RefX & "   !")
        AddLineTo(sCalmetinp, "! YREFKM = " & Me.RefY & "   !")
        ' A count of zero or less, including the constructor default, is written as a starred line
        ' instead of a ! line.
        If Me.NX > 0 Then
            AddLineTo(sCalmetinp, "! NX = " & Me.NX & "     !")
        Else
            AddLineTo(sCalmetinp, "* NX = " & Me.NX & "     *")
        End If
        If Me.NY > 0 Then
            AddLineTo(sCalmetinp, "! NY = " & Me.NY & "     !")
        Else
            AddLineTo(sCalmetinp, "* NY = " & Me.NY & "     *")
        End If

        'nz 
        If Me.NZ > 0 Then
            AddLineTo(sCalmetinp, "! NZ = " & Me.NZ & "     !")
        Else
            AddLineTo(sCalmetinp, "* NZ = " & Me.NZ & "     *")
        End If
        AddLineTo(sCalmetinp, "! DGRIDKM = " & Me.Resolution & "     !")
        AddLineTo(sCalmetinp, "! XBTZ = " & Me.TimeZone & "    !")
        ' Each ZFaces element gets its own ZFACE line in array order, which matches the
        ' single-value form AssignVar accepts, and NZ is written before them as that form
        ' requires. When ZFaces was never created, a blank starred placeholder is written instead.
        If Not IsNothing(Me.ZFaces) Then
            For i = 0 To Me.ZFaces.GetUpperBound(0)
                AddLineTo(sCalmetinp, "! ZFACE = " & Me.ZFaces(i) & " !")
            Next
        Else
            AddLineTo(sCalmetinp, "* ZFACE =      *")
        End If

        Try
            ' A write failure is shown in a message box and not rethrown, so the caller cannot
            ' tell that the file was left unchanged.
            System.IO.File.WriteAllText(FileName, sCalmetinp)
        Catch ex
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
