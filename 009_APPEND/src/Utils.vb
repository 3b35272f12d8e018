Imports System.Text
Imports System.IO
Imports System.Runtime.InteropServices
Module Utils

    '================   UTILITY FOR READING DATA FROM INPUT CONTROL FILE  =======================
    Public Function ParseInpData(ByVal sLineInp() As String, ByRef index As Integer, ByRef sVar As String, _
                                    ByRef sNum As String, ByVal gsParseChar As String) As Boolean
        Dim j, LIn, XXX, NUMEND, LENVON As Integer
        Dim CharTmp As String = ""
        Dim errmess As String
        Dim sLineIntero As String

        ' Reads one "!NAME=value!" marker. For example, "!DX=2.5E3!" gives sVar "DX" and sNum
        ' "2.5E3", both in upper case. index is ByRef and ends on the last line used, so the
        ' caller resumes after the lines consumed here.
        sVar = ""
        sNum = ""
        ' CONVERT THE INPUT LINE IN UPPER CASE 
        sLineIntero = UCase(sLineInp(index))
        LIn = Len(sLineIntero)
        XXX = InStr(sLineIntero, "!")
        '
        ' if it is not a comment and there is a "!" char,
        ' this means it is the first line of a parameter definiion (may lack the "!end!")
        ' so we need to check if "!end!" is in the first line, and if not (and it matches the first "!")
        '      we need to go and read the next line until an "!end!" is in 
        '

        If XXX = 0 Then
            ' no "!" are found in the current line, then it is not the start of any variable definition
            ' there is no need to continue
            Return True
        End If

        NUMEND = InStr(XXX + 1, sLineIntero, "!")
        ' this can only be the first "!" -> no "!end!!" if the current line has one "!" only

        While Not (NUMEND > 0)
            ' the first line has only one "!", we read the next line 
            index = index + 1
            ' Continuation lines are joined with no separator. If no second "!" is ever found,
            ' reading past the end of sLineInp raises IndexOutOfRangeException.
            sLineIntero += sLineInp(index)
            LIn = Len(sLineIntero)
            NUMEND = InStr(XXX + 1, sLineIntero, "!")

        End While

        ' LOOK FOR THE "=" SIGN AND LOAD THE NAME OF A VARIABLE TO BE PARAMETRIZED
        LENVON = InStr(XXX + 1, sLineIntero, "=")

        ' With no "=" after the first "!", both branches return True with sVar empty, so callers
        ' must test sVar rather than the return value.
        If LENVON = 0 Then
            If (InStr(sLineIntero, "!END!")) > 0 Then
                ' the end of the data in the template file has been found, this means that
                ' all data has been read-in
                Return True
            Else
                MsgBox("There may be an error in the input control file in the line: " + sLineIntero)
                ' end of the data in the template file
                Return True
            End If
        End If

        ' The "=" position becomes the name length: for "!DX=2.5E3!", 4 - 1 - 1 = 2.
        LENVON = LENVON - XXX - 1
        sVar = Mid(sLineIntero, XXX + 1, LENVON)
        sVar = LTrim(RTrim(sVar))
        If sVar = "" Then
            errmess = "There are NO variables in the input line: " + sLineIntero
            MsgBox(errmess, 0, "No Variables")
            Return False
        End If

        ' EXTRACT FROM THE LINE THE NUMBER WHICH APPEARS AFTER THE "=" SIGN
        For j = LENVON + XXX + 2 To LIn
            ' Text after the closing "!" is ignored.
            If j >= NUMEND Then
                Exit For
            End If
            CharTmp = Mid(sLineIntero, j, 1)
            ' Digits, letters, "E", "D", "+", "-", "." and the listed punctuation are kept. Any
            ' other character is dropped. Spaces are kept, so sNum may start with or contain
            ' blanks.
            Select Case CharTmp
                Case "!"
                    Continue For
                Case " ", ":", "\", "/", "_", "^", "$", "~", "#", "%", "&", "{", "}", "(", ")", "@", "`", "'", ",", "*"
                    sNum = sNum + CharTmp
                    Continue For
                Case "0" To "9"                       ' THE VARIABLE IS EXTRACTED
                Case "E", "D", "-", "+", "."          ' THE VARIABLE IS EXTRACTED
                Case "A" To "Z"
                Case Else
                    Continue For
            End Select
            sNum = sNum + CharTmp
        Next j
        Return True
    End Function
    '----------------------------------------------------------------------------------
    '----------------------------------------------------------------------------------
    '  FUNCTION THAT CONVERT AN OBJECT WHICH HAS TO BE OF "T" OR "F" VALUE INTO A BOOLEAN 
    '----------------------------------------------------------------------------------
    Public Function ConvStringToBool(ByVal s As String) As Boolean
        ' CONVERT A INTO BOOLEAN VALUE
        If Trim(s) = "T" Then
            Return True
        ElseIf Trim(s) = "F" Then
            Return False
        Else
            ' Only "T" or "F" after trimming is accepted, in upper case only; anything else,
            ' including an empty string, throws.
            Throw New System.ApplicationException
        End If
    End Function
    '-----------------------------------------------------------------
    ' SUBROUTINE TO CONVERT A TIME IN SEC INOT A TIME IN MINUTES AND SEC
    '-----------------------------------------------------------------
    Public Sub ConvSecIntoMinAndSec(ByVal MinutesAndSeconds As Integer, ByRef Minutes As Integer, ByRef Seconds As Integer)
        Minutes = CInt(MinutesAndSeconds) \ 60
        Seconds = MinutesAndSeconds Mod 60
        If CInt(Minutes) = 60 Then
            Minutes = 59
            Seconds = 60
        End If
    End Sub
    '-----------------------------------------------------------------
    ' SUBROUTINE TO CONVERT AN INTEGER SMALLER THAN 10 TO A STRING
    '-----------------------------------------------------------------
    Private Function TwoDigitString(ByVal i As Integer) As String
        If i < 10 Then
            Return "0" + CStr(i)
        Else
            Return CStr(i)
        End If
    End Function
    '-----------------------------------------------------------------
    ' SUBROUTINE TO CONCATENATE AN INTEGER DAY, MONTH AND YEAR INTO A DATE
    '-----------------------------------------------------------------
    Public Function getDate(ByVal day As Integer, ByVal month As Integer, ByVal year As Integer) As String
        Dim date1 As String
        Dim SEPARATOR As String = "/"

        ' For example, getDate(5, 3, 24) gives "05/03/24". A four-digit year stays four digits.
        date1 = TwoDigitString(day) _
              + SEPARATOR + TwoDigitString(month) _
              + SEPARATOR + TwoDigitString(year)
        Return date1
    End Function

    '-----------------------------------------------------------------
    ' SUBROUTINE TO CONCATENATE AN INTEGER HOUR, MIN AND SEC INTO A TIME
    '-----------------------------------------------------------------
    Public Function getTime(ByVal Hour As Integer, ByVal Min As Integer, ByVal Sec As Integer) As String
        Dim Time As String
        Dim SEPARATOR As String = ":"

        ' For example, getTime(9, 5, 30) gives "09:05:30".
        Time = TwoDigitString(Hour) _
               + SEPARATOR + TwoDigitString(Min) _
               + SEPARATOR + TwoDigitString(Sec)
        Return Time
    End Function

    '-----------------------------------------------------------------------------
    ' SUBROUTINE TO READ THE VALUES OF THE MAXIMUM ALLOWED DOMAIN SIZE 
    '-----------------------------------------------------------------------------
    Public Function ReadParamFile(ByVal ParamFileName As String, ByRef nx As Integer, ByRef ny As Integer) As Boolean
        Dim variables() As String
        Dim ParamFileText As String
        Dim output() As String
        Dim i, j As Integer
        Dim Loc As Integer
        ParamFileText = System.IO.File.ReadAllText(ParamFileName)
        ' The split is on every lowercase "c" character, so the pieces are not whole lines. The
        ' search strings "parameter(" and "mxnx=" are matched case-sensitively.
        output = Split(ParamFileText, "c")
        'output is an aray with 2 rows each ended with the "c"
        ' so we need to look where the line beginning with "c" has to be skipped
        For i = 0 To output.Length - 1
            variables = Split(output(i), "parameter(")
            ' check which line begins with "parameter"
            For j = 0 To variables.Length - 1
                Loc = InStr(variables(j), "mxnx=")
                If Loc > 0 Then
                    ' For "mxnx=200,mxny=150,...", the first comma field gives nx and the second
                    ' gives ny. Loc is the 1-based position of "=", so using it as the 0-based
                    ' Substring start skips the "=": "mxnx=200" gives "200". A field that holds
                    ' more than the number after trimming fails the conversion to Integer.
                    Dim variables2() As String = Split(variables(j), ",")
                    Loc = InStr(Trim(variables2(0)), "=")
                    nx = Trim(variables2(0).Substring(Loc))
                    Loc = InStr(Trim(variables2(1)), "=")
                    ny = Trim(Trim(variables2(1)).Substring(Loc))
                    Return True
                End If
            Next
        Next

        ' When nothing is found, nx and ny keep whatever the caller passed in.
        Return False
        ' Fine della lettura file
    End Function

    '================ BLOCK TO CONVERT PATHS IN SHORTPATH AND LONGPATH 
    Public Function GetShortPathName(ByVal strPath As String, Optional ByVal enumDirectoryPathLength As DirectoryPathLength = DirectoryPathLength.WindowsXP) As String
        Dim objStringBuilder As New System.Text.StringBuilder(enumDirectoryPathLength)
        ' With a StringBuilder as second argument, this call resolves to the kernel32 declaration,
        ' not to this function. The returned length is ignored, so a result longer than the
        ' buffer, or a path that does not exist, yields an empty string.
        Dim intLength As Integer = GetShortPathName(strPath, objStringBuilder, enumDirectoryPathLength)
        Return objStringBuilder.ToString
    End Function

    Public Function GetLongPathName(ByVal strPath As String, Optional ByVal enumDirectoryPathLength As DirectoryPathLength = DirectoryPathLength.WindowsXP) As String
        Dim objStringBuilder As New System.Text.StringBuilder(enumDirectoryPathLength)
        Dim intLength As Integer = GetLongPathName(strPath, objStringBuilder, enumDirectoryPathLength)
        Return objStringBuilder.ToString
    End Function

    Public Enum DirectoryPathLength
        ''' <summary>
        ''' Buffer size in characters.
        ''' </summary>
        WindowsXP = &H100   '256
    End Enum

    Private Declare Auto Function GetShortPathName Lib "kernel32.dll" (ByVal strLongPath As String, ByVal objStringBuilder As StringBuilder, ByVal intBufferSize As Integer) As Integer
    Private Declare Auto Function GetLongPathName Lib "kernel32.dll" (ByVal strShortPath As String, ByVal objStringBuilder As StringBuilder, ByVal intBufferSize As Integer) As Integer
    '----------------------------------------------------

    Public Sub AddLineTo(ByRef s1 As String, ByVal s2 As String)
        Dim separator As String = vbCrLf
        ' s1 always ends with CRLF after each call.
        s1 = s1 + s2 + separator
    End Sub
    '-----------------------------------
    ' Function to convert a boolean into T(true) or F(false)
    '-----------------------------------
    Public Function ConvBool(ByVal b As Boolean) As String
        If b Then
            Return "T"
        Else
            Return "F"
        End If
    End Function
    ''' <summary>
    ''' Returns "1" or "0" as a String.
    ''' </summary>
    Public Function ConvBoolToIntValue(ByVal b As Boolean) As String

        If b Then
            Return 1
        Else
            Return 0
        End If

    End Function
    '----------------------------------------------------------------
    ' FUNCTION NAME: GetJustFileName
    ' INPUT: A String
    ' OUTPUT: A string with the file name only
    '----------------------------------------------------------------
    ' DESCRIPTION:
    ' If the input string has the form C:\Prova\mm5\netre.out
    ' the output string is : netre.out
    '----------------------------------------------------------------
    Public Function GetJustFileName(ByVal spath As String) As String
        Dim i As Integer = Len(spath)
        Dim name As String = ""
        Dim name_reversed As String = ""
        Dim FileNameOk As Boolean = False
        ' Only "\" is treated as a separator. A path ending in "\" returns "".
        If (InStr(spath, "\") = 0) Then
            Return spath
        End If
        ' The loop always ends at the backslash that the check above has proven exists.
        While Not ((i > Len(spath) + 1) Or (FileNameOk))
            Dim letter As String = ""
            'Reading from the end of the string
            '  letter preserves the actual letter value
            letter = Mid(spath, i, 1)
            If letter = "\" Then
                FileNameOk = True                    ' exit procedure
            Else
                name_reversed = letter + name_reversed
            End If
            letter = Mid(name_reversed, i, 1)
            i = i - 1
        End While
        Return name_reversed
    End Function

End Module
