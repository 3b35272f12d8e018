Imports System.IO
''' <summary>
''' Holds the "name = value" pairs of a settings file in two parallel arrays with the same index.
''' Find and Replace work only on these arrays, and nothing reaches the file until Update runs.
''' </summary>
Public Class ConfigFileInfo
    Private ConfigFilePath As String
    Public IsReadOk As Boolean
    Public IsWriteOk As Boolean
    Public ErrorMessage As String = ""

    Private VariableName() As String
    Private VariableValue() As String
    '-----------------------------------------------------------------------------
    ' 'New' SUBROUTINE ROUTINE FOR THE FILE InputOutoutInfo.config  
    '-----------------------------------------------------------------------------
    Public Sub New(ByVal configFileName As String)
        Dim i As Integer
        Dim j As Integer
        Dim str As String
        Dim SplittedConfigFile() As String
        ConfigFilePath = configFileName
        '
        ' READ-IN FROM THE CONFIG FILE THE VARIABLE NAME AND THE ASSOCIATED VALUE
        '
        str = File.ReadAllText(configFileName)
        ' Line ends are turned into carriage returns before splitting on them, so a file with CRLF
        ' or LF line ends gives one entry per line.
        str = str.Replace(vbCrLf, vbCr).Replace(vbLf, vbCr)
        SplittedConfigFile = str.Split(vbCr)
        ' The arrays are one slot longer than the number of lines. That extra slot, and the slot
        ' of any line without "=", stay Nothing, which is why every lookup checks IsNothing first.
        ReDim VariableName(SplittedConfigFile.Length)
        ReDim VariableValue(SplittedConfigFile.Length)
        For j = 0 To SplittedConfigFile.Length - 1
            i = InStr(SplittedConfigFile(j), "=")
            If i Then
                ' The text is cut at the first "=" only, so a value may hold more "=" signs:
                ' "WorkDir = C:\a=b" gives "WorkDir" and "C:\a=b".
                VariableName(j) = LTrim(RTrim(Left(SplittedConfigFile(j), i - 1)))
                VariableValue(j) = LTrim(RTrim(Right(SplittedConfigFile(j), Len(SplittedConfigFile(j)) - i)))
            End If
        Next j
    End Sub
    '-----------------------------------------------------------------------------
    ' FUNCTION TO RETURN THE VALUE OF A VARIABLE
    '-----------------------------------------------------------------------------
    Public Function Find(ByVal VarName As String) As String
        Dim j As Integer

        IsReadOk = False
        For j = 0 To VariableName.Length - 1
            ' Names match without regard to case, and when a name appears twice the first entry
            ' wins.
            If Not IsNothing(VariableName(j)) AndAlso VariableName(j).ToUpper = VarName.ToUpper Then
                IsReadOk = True
                Return Trim(VariableValue(j))
            End If
        Next j

        ' ErrorMessage is only ever set, never cleared, so IsReadOk is the thing to test. An empty
        ' value and a missing name both return "".
        ErrorMessage = "ERROR: the variable " + VarName + " can not be found in the config file"
        Return ""
    End Function
    '-----------------------------------------------------------------------------
    ' SUBROUTINE TO REPLACE THE OLD VALUE OF A VARIABLE WITH THE NEW VALUE GIVEN
    '-----------------------------------------------------------------------------
    Public Sub Replace(ByVal VarName As String, ByVal Value As String)
        Dim j As Integer

        ' A name that is not already in the file is not added; IsWriteOk stays False.
        IsWriteOk = False
        For j = 0 To VariableName.Length - 1
            If Not IsNothing(VariableName(j)) AndAlso VariableName(j).ToUpper = VarName.ToUpper Then
                VariableValue(j) = Value
                IsWriteOk = True
                Exit Sub
            End If
        Next j

        ErrorMessage = "ERROR: the variable " + VarName + " can not be found in the config file"
        Exit Sub
    End Sub
    '-----------------------------------------------------------------------------
    ' SUBROUTINE TO UPDATE THE config FILE 
    '-----------------------------------------------------------------------------
    Public Sub Update()
        Dim newcontents As String = ""
        Dim i As Integer

        ' Lines without "=" (blank lines or remarks) are not written back, and every kept line is
        ' rewritten as "name = value" in its original order.
        For i = 0 To VariableName.Length - 1
            If Not IsNothing(VariableName(i)) Then
                newcontents += VariableName(i) + " = " + VariableValue(i) + vbCrLf
            End If
        Next i

        File.WriteAllText(ConfigFilePath, newcontents)
    End Sub
    '-----------------------------------------------------------------------------
    ' PROPERTY THAT RETURNS/SETS THE WORKING DIRECTORY 
    '-----------------------------------------------------------------------------
    Public Property WorkDir() As String
        Get
            Return Find("WorkDir")
        End Get
        Set(ByVal Value As String)
            Replace("WorkDir", Value)
        End Set
    End Property
    '-----------------------------------------------------------------------------
    ' PROPERTY THAT RETURNS/SETS THE TEXT EDITOR 
    '-----------------------------------------------------------------------------
    Public Property TxtEditor() As String
        Get
            Dim spl() As String

            ' Editor is stored as "name, path". The getter returns all after the first comma, and a
            ' missing value or a value with no comma gives "".
            spl = Split(Find("Editor"), ",", 2)
            If spl.Length < 2 Then Return ""
            Return Trim(spl(1))
        End Get
        Set(ByVal Value As String)
            Dim newValue As String
            ' For example, "C:\Tools\edit.exe" is stored as "edit, C:\Tools\edit.exe".
            newValue = Path.GetFileNameWithoutExtension(Value) + ", " + Value
            Replace("Editor", newValue)
        End Set
    End Property

    '-----------------------------------------------------------------------------
    ' FUNCTION THAT FINDS THE CORRECT INITAL FOLDER FOR DIRECTORY BROWSING DIALOGS
    '  FROM AN INPUT  STRING BY TERMINATING THIS WITH AND END "\" IF MISSING. 
    '  IF THE RESULTING STRING IS EQUAL TO AN EXISTING DIRECTORY, IT IS THEN RETURNED
    '  OTHERWISE RETURN THE WORKING DIRECTORY
    '-----------------------------------------------------------------------------
    Public Function GuessBrowsingFolder(ByVal Info As String) As String

        ' REMOVE BLANK SPACES AROUND
        Info = Trim(Info)
        ' IF THE STRING IS EMPTY RETURN WORKING DIRECTORY
        If Len(Info) = 0 Then Return WorkDir
        ' IF PASSING A FOLDER ALREADY ENDING WITH A NAME
        If Directory.Exists(Info + "\") Then Return Path.GetFullPath(Info + "\")
        ' IF PASSING A FILE
        If Directory.Exists(Path.GetDirectoryName(Info)) Then Return Path.GetDirectoryName(Info)

        ' OTHERWISE RETURN WORKING DIRECTORY
        Return WorkDir
    End Function

End Class
