''' <summary>
''' Loads a text file of "name = value" lines into two parallel arrays when constructed, then serves
''' lookups and edits against those arrays in memory. Find and Replace match a name exactly, set
''' IsReadOk or IsWriteOk, and leave a message in ErrorMessage when the name is absent. Changes
''' reach disk only when Update rewrites the whole file from the arrays. The WorkDir and TxtEditor
''' properties wrap Find and Replace for the "WorkDir" and "Editor" keys.
''' </summary>
Public Class ConfigFileInfo
    Private ConfigFilePath As String
    Public IsReadOk As Boolean
    Public IsWriteOk As Boolean
    Public ErrorMessage As String = ""
    Private VariableName() As String
    Private VariableValue() As String
    Sub New(ByVal configFileName As String)
        'this constructor will fill the VariableName/value arrays
        Dim i As Integer
        Dim ListLines() As String
        Dim ConfigFileText As String
        Dim pos As Integer

        ConfigFilePath = configFileName
        ConfigFileText = System.IO.File.ReadAllText(configFileName)
        ' Dropping LF turns CRLF endings into bare CR, so the split below yields one entry per
        ' line.
        ConfigFileText = ConfigFileText.Replace(ControlChars.Lf, "")
        ListLines = ConfigFileText.Split(ControlChars.Cr)

        ' Index i of both arrays matches line i; lines without "=" leave Nothing there, which
        ' Update skips.
        ReDim VariableName(ListLines.Length)
        ReDim VariableValue(ListLines.Length)

        For i = 0 To ListLines.Length - 1
            pos = InStr(ListLines(i), "=")
            If pos <> 0 Then
                ' Only the first "=" splits, e.g. "WorkDir = C:\data" gives pos 9, name "WorkDir"
                ' and value "C:\data"; later "=" signs stay in the value.
                VariableName(i) = LTrim(RTrim(Left(ListLines(i), pos - 1)))
                VariableValue(i) = LTrim(RTrim(Right(ListLines(i), Len(ListLines(i)) - pos)))
            End If
        Next
    End Sub
    Public Function Find(ByVal VarName As String) As String
        'this function returns the value associated with varName
        Dim i As Integer
        IsReadOk = False
        For i = 0 To VariableName.Length - 1
            ' The first matching entry wins if a name appears twice.
            If VariableName(i) = VarName Then
                IsReadOk = True
                Return Trim(VariableValue(i))
            End If
        Next
        ' ErrorMessage is never cleared on success, so it holds the latest failure.
        ErrorMessage = "ERROR: the variable " & VarName & " can not be found in the config file"
        Return ""
    End Function
    Public Sub Replace(ByVal VarName As String, ByVal Value As String)
        'this function can be used to modify the value of a known VarName
        Dim i As Integer

        IsWriteOk = False
        For i = 0 To VariableName.Length - 1
            If VariableName(i) = VarName Then
                ' This changes only the in-memory value; call Update to write it to the file.
                VariableValue(i) = Value
                IsWriteOk = True
                Exit Sub
            End If
        Next
        ErrorMessage = "ERROR: the variable " & VarName & " can not be found in the config file"
    End Sub
    Public Sub Update()
        Dim i As Integer
        Dim strOut As String = ""

        For i = 0 To VariableName.Length - 1
            If Not IsNothing(VariableName(i)) Then
                ' Lines without "=" are dropped, and every kept pair is rewritten as "name =
                ' value".
                strOut += VariableName(i) & " = " & VariableValue(i) & ControlChars.NewLine
            End If
        Next
        System.IO.File.WriteAllText(ConfigFilePath, strOut)
    End Sub

    Property WorkDir() As String
        Get
            Return Find("WorkDir")
        End Get
        Set(ByVal value As String)
            Replace("WorkDir", value)
        End Set
    End Property
    Property TxtEditor() As String
        Get
            Dim I() As String
            ' Editor holds "name, path"; the limit of 2 keeps any later commas in the path. A
            ' missing key gives one part and returns "".
            I = Split(Find("Editor"), ",", 2)
            If I.Length < 2 Then Return ""
            Return Trim(I(1))
        End Get
        Set(ByVal Value As String)
            Dim V As String
            ' Builds the same "name, path" form that the getter reads back.
            V = System.IO.Path.GetFileNameWithoutExtension(Value) & ", " & Value
            Replace("Editor", V)
        End Set
    End Property
End Class
