Imports System.IO

Public Class ConfigFileInfo

    '************************************************************
    ' Purpose: This class is to read, and write variables in 
    ' The way similar with ini file. Compared with using ini file, 
    ' using this class to read config variables, we don't have to 
    ' change the class everytime we have a new config variable.
    '
    ' Inputs: a config file, in which each line is Variable = Value
    ' where Variable is a string, no Space, Tab in between, like name
    ' and Value is the value of the Variable, like name = John.
    ' " = " is the separation character. 
    '
    ' Outputs:
    ' IsReadOk: a Boolean variable to indicate status after manipulation
    ' ErrorMessage: a string variable to indicate the problem
    '   if ErrorMessage <> "" then some thing may wrong, otherwise, 
    '   all changes are made to the RAM only, to save the changes to 
    '   disk, call Update()
    '
    ' Note: it is case sensitive
    '************************************************************
    Private ConfigFilePath As String
    Public IsReadOk, IsWriteOk As Boolean
    Public ErrorMessage As String = ""
    ''' <summary>
    ''' VariableName and VariableValue are parallel arrays. Index i holds file line i, and a line
    ''' without "=" leaves Nothing in both.
    ''' </summary>
    Private VariableName() As String
    Private VariableValue() As String


    '************************************************************
    ' Purpose: this is the constructoring method where we load 
    ' everything into virtual memory
    '
    ' Inputs: the config file name
    '
    ' Note:  it is case sensitive
    '************************************************************
    Public Sub New(ByVal configFileName As String)
        Dim StrA As String
        Dim i As Integer
        Dim j As Integer
        Dim Items() As String
        ConfigFilePath = configFileName
        ' A missing or unreadable file throws here, and the exception reaches the caller.
        Dim ConfigLines As String = File.ReadAllText(configFileName)
        ' Turning CRLF and bare LF into CR and then splitting on CR makes each line end one split point.
        ConfigLines = ConfigLines.Replace(vbCrLf, vbCr).Replace(vbLf, vbCr)
        Items = ConfigLines.Split(CChar(vbCr))
        ' Each array gets one more slot than there are lines. The extra slot stays Nothing, and
        ' Update skips it.
        ReDim VariableName(Items.Length)
        ReDim VariableValue(Items.Length)
        For i = 0 To Items.Length - 1
            StrA = Items(i)
            'Find the position of the "="
            j = InStr(StrA, "=")
            ' InStr is 1-based and returns 0 when there is no "=". The split uses the first "=",
            ' so "a = b=c" gives name "a" and value "b=c".
            If j <> 0 Then  'if = is founded 
                VariableName(i) = LTrim(RTrim(Left(StrA, j - 1)))
                VariableValue(i) = LTrim(RTrim(Right(StrA, Len(StrA) - j)))
            End If
        Next
    End Sub


    '************************************************************
    ' Purpose: Find the value string in the RAM with variable name 
    ' as input
    '
    ' Inputs: variable name
    '
    ' Outputs: value string or "" if can not find it, and ErrorMessage
    ' has message. 
    '
    ' Note: if variable is not found, you should use MyConfig.IsReadOk 
    ' instead of using MyConfig.Find(FindName) to check. 
    '************************************************************
    Public Function Find(ByVal VarName As String) As String
        ' IsReadOk reflects only the latest lookup. ErrorMessage is not cleared on success, so it
        ' can still hold an older message.
        IsReadOk = False
        For i = 0 To VariableName.Length - 1
            ' The comparison is case-sensitive, and the first of any duplicate names wins.
            If VariableName(i) = VarName Then
                IsReadOk = True
                Return Trim(VariableValue(i))
            End If
        Next
        ErrorMessage = "ERROR: the variable " & VarName & " can not be found in the config file"
        Return ""
    End Function


    '************************************************************
    ' Purpose: replace the current RAM value string with the new 
    ' value string.
    '
    ' Inputs: variable name, variable value string
    '
    ' Outputs: if success, the RAM will have the new value, else 
    ' this method will show an error message in ErrorMessage
    ' variable
    '
    ' Note: if you call this function but can not find the variable 
    ' and you want to change the content in the RAM to DISK, be 
    ' sure to check MyConfig.IsWriteOk value to avoid overwrite problems
    '************************************************************
    Public Sub Replace(ByVal VarName As String, ByVal Value As String)
        IsWriteOk = False
        For i = 0 To VariableName.Length - 1
            ' Only existing names can change. An unknown name is never added, so Update will not
            ' write it.
            If VariableName(i) = VarName Then
                VariableValue(i) = Value
                IsWriteOk = True
                Exit Sub
            End If
        Next
        ErrorMessage = "ERROR: the variable " & VarName & " can not be found in the config file"
    End Sub


    '************************************************************
    ' Purpose: write everything currently in RAM to the config file.
    '
    ' Note:
    ' * single variable change using method Replace()
    ' must call this method to save the change to the file. 
    ' * Here is the file structure:
    ' The file must start with variable: no space, no tab between variable name and "=", 
    ' or after value, such as:
    ' boy = 20
    ' girl = test05
    '
    ' The blank lines are ignored. But every line must have "=" character in it
    '************************************************************
    Public Sub Update()
        Dim StrA As String = ""
        For i = 0 To VariableName.Length - 1
            ' Lines stored as Nothing, such as blank lines or lines without "=", are dropped.
            ' Saving therefore removes them and rewrites spacing as " = ".
            If Not IsNothing(VariableName(i)) Then
                StrA &= VariableName(i) & " = " & VariableValue(i) & vbCrLf
            End If
        Next
        ' Replaces the whole file with the in-memory entries.
        File.WriteAllText(ConfigFilePath, StrA)
    End Sub


    '*********************************************
    'read/write the WorkDir string in TerrelGui.conf
    '*********************************************
    Public Property WorkDir() As String
        Get
            Return Find("WorkDir")
        End Get
        Set(ByVal value As String)
            Replace("WorkDir", value)
        End Set
    End Property

    'read/write the txt editor in TerrelGui.conf
    Public Property TxtEditor() As String
        Get
            'Editor = Notepad, c:\windows\notepad.exe
            Dim StrArray() As String = Split(Find("Editor"), ",", 2)
            ' The stored value is "Name, path", and this returns the text after the first comma. A
            ' value with no comma, or a missing Editor entry, throws IndexOutOfRangeException.
            Return Trim(StrArray(1))
        End Get
        Set(ByVal value As String)
            Dim StrA As String
            ' "C:\Windows\notepad.exe" is stored as "notepad, C:\Windows\notepad.exe".
            StrA = System.IO.Path.GetFileNameWithoutExtension(value) & ", " & value
            Replace("Editor", StrA)
        End Set
    End Property

End Class
