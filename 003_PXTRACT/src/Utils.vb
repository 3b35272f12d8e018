Imports System.Runtime.InteropServices
Imports System.Text
Module Utils

#Region "Functions and Sub-routines"

    Public Structure Time

        Public Hour As Integer
        Public Min As Integer
        Public sec As Integer

        Public Function CTime(ByVal iHour As Integer, ByVal iMinute As Integer, ByVal iSecond As Integer) As Time
            Me.Hour = iHour
            Me.Min = iMinute
            Me.sec = iSecond
            Return Me
        End Function
    End Structure


    ''' <summary>
    ''' Parses one "!NAME = value!" entry starting at sLineInp(index). It returns True with sVar and
    ''' sNum both empty when there is nothing to read, so callers must check sVar. It returns False
    ''' only when the name is blank. index may be advanced past lines that were joined in.
    ''' </summary>
    Public Function ParseInpData(ByVal sLineInp() As String, ByRef index As Integer, ByRef sVar As String, ByRef sNum As String, ByVal gsParseChar As String) As Boolean

        Dim I As Integer
        Dim J As Integer
        Dim K As Integer
        Dim M As Integer
        Dim Msg As String
        Dim L As Integer
        Dim N As Integer
        Dim sLine As String
        Dim sLetter As String
        sVar = ""
        sNum = ""

        ' Upper-casing lets "!END!", the name and the exponent letters E and D match whatever case
        ' the file uses.
        sLine = UCase((sLineInp(index)))
        M = Len(sLine)

        ' Look for beginning "!" character

        I = InStr(sLine, "!")

        If I = 0 Then
            Return (True)
        End If

        K = InStr(I + 1, sLine, "!")

        ' If there is no ending "!", read input from ahead until there is one

        Do While K = 0
            ' Continuation lines are appended with no separator, and index is left on the last
            ' line consumed.
            index = index + 1
            sLine = sLine & sLineInp(index)
            M = Len(sLine)
            K = InStr(I + 1, sLine, "!")
        Loop

        ' STEP A-3
        ' Find an "=" character after the first "!" and before comments
        J = InStr(I + 1, sLine, "=")

        ' If there is no "=" character in this line, then bad input!
        ' If it is a last line, then skip, else bad input!

        If J = 0 Then
            If InStr(sLine, "!END!") > 0 Then
                Return (True)

            Else
                ' The message is informational only: the result is still True, with sVar empty.
                MsgBox("There may be an error in the input control file in the line: " & sLine)
                Return (True)
            End If
        End If

        ' STEP A-4
        ' Parse var with name up to first "="

        L = J - I - 1
        ' For example, "!NX = 10!" gives I=1, J=5 and L=3, so the name is "NX " before trimming.
        sVar = Mid(sLine, I + 1, L)
        ' Delete blanks from beginning and ending of variable name string
        sVar = LTrim(RTrim(sVar))
        If sVar = "" Then
            Msg = "There are NO variables in the input line: " & sLine
            MsgBox(Msg, , "No Variables")
            Return (False)
        End If

        ' STEP A-5
        ' The data starts after the "=" sign
        ' Search left to right for the end of the data
        ' Ignore bangs

        For N = J + 1 To M
            ' K is the closing "!", so anything after it on the line, such as a comment, is never
            ' read into the value.
            If N >= K Then
                Exit For
            End If

            sLetter = Mid(sLine, N, 1)
            ' Characters not listed here, such as "," or ";", are silently dropped. Spaces are
            ' kept, so "!NX = 10!" yields sNum " 10" and callers must trim.
            Select Case sLetter
                Case "!"
                Case " ", ":", "\", "/", "_", "^", "$", "~", "#", "%", "&", "{", "}", "(", ")", "@", "`", "'"
                    sNum = sNum & sLetter

                Case "0" To "9"
                    sNum = sNum & sLetter

                Case "E", "D", "-", "+", "."
                    sNum = sNum & sLetter
                Case "A" To "Z"
                    sNum = sNum & sLetter
            End Select
        Next
        Return (True)

    End Function

    ' the function ConvStringToBool converts a string value to a Boolean one
    Public Function ConvStringToBool(ByVal s As String) As Boolean
        ' Only an exact "T" or "F" after trimming is accepted; lower case or any other text
        ' throws.
        If Trim(s) = "T" Then
            Return True
        ElseIf Trim(s) = "F" Then
            Return False
        Else
            Throw New ApplicationException
        End If
    End Function

    Public Sub AddLineTo(ByRef s1 As String, ByVal s2 As String)
        Dim vbCrLf As String = Chr(13) + Chr(10)
        ' s1 always ends with CR+LF after each call.
        s1 = s1 & s2 & vbCrLf

    End Sub

    Public Function ConvBool(ByVal b As Boolean) As String
    'this functions convert a Boolean value into its string representation T or F
        If b Then
            Return "T"
        Else
            Return "F"
        End If
    End Function

    Public Sub ConvSecIntoMinAndSec(ByVal MinutesAndSeconds As Integer, ByRef Minutes As Integer, ByRef Seconds As Integer)
        '---------------------------------------------------------
        Minutes = MinutesAndSeconds \ 60
        Seconds = MinutesAndSeconds Mod 60
        If Minutes = 60 Then
            Minutes = 59
            Seconds = 60
        End If
        '---------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Pads only single digits: 5 gives "05" and 2024 stays "2024".
    ''' </summary>
    Private Function TwoDigitString(ByVal i As Integer) As String
        If i < 10 Then
            Return "0" & i
        Else
            Return i
        End If
    End Function

    Public Function getDate(ByVal day As Integer, ByVal month As Integer, ByVal year As Integer) As String
        Dim SLASH As String = "/"
        ' getDate(5, 3, 21) gives "05/03/21"; a four-digit year is passed through whole.
        Return TwoDigitString(day) & SLASH & TwoDigitString(month) & SLASH & TwoDigitString(year)
    End Function

    Public Function getTime(ByVal Hour As Integer, ByVal Min As Integer, ByVal Sec As Integer) As String
        Dim COLON As String = ":"
        ' getTime(9, 5, 0) gives "09:05:00".
        Return TwoDigitString(Hour) & COLON & TwoDigitString(Min) & COLON & TwoDigitString(Sec)
    End Function

    Public Function ReadParamFile(ByVal ParamFileName As String, ByRef nx As Integer, ByRef ny As Integer) As Boolean
        Dim s As String

        s = System.IO.File.ReadAllText(ParamFileName)
        Dim sSep() As String
        ' The split is on lower-case "c" and is case-sensitive; "mxnx=" must appear with no spaces
        ' around "=".
        sSep = Split(s, "c")

        For i As Integer = 0 To sSep.Length - 1
            Dim sNum() As String
            Dim sNumSub() As String
            sNumSub = Split(sSep(i), "parameter(")
            For j As Integer = 0 To sNumSub.Length - 1
                'NumSub(j) contains mxnx or msnxns or mfnxfn=s
                Dim iFound As Integer
                ' The first "mxnx=" found wins, and nx and ny are read from its first two
                ' comma-separated items.
                iFound = InStr(sNumSub(j), "mxnx=")
                If iFound > 0 Then
                    sNum = Split(sNumSub(j), ",")
                    'First element is contains "mxnx = value"
                    iFound = InStr(Trim(sNum(0)), "=")
                    Dim xxx As String = sNum(0)
                    ' The 1-based InStr position equals the 0-based index just past "=", so
                    ' "mxnx=100" gives Substring(5) = "100". Failed conversions throw to the
                    ' caller.
                    nx = CType(Trim(xxx.Substring(iFound)), Integer)

                    iFound = InStr(Trim(sNum(1)), "=")
                    ny = CType(Trim(Trim(sNum(1)).Substring(iFound)), Integer)


                    Return (True)
                End If
            Next
        Next
        ' False means no "mxnx=" was found, and nx and ny are left untouched.
        Return (False)
    End Function

    Private Declare Auto Function GetShortPathName Lib "kernel32.dll" (ByVal strLongPath As String, ByVal objStringBuilder As StringBuilder, ByVal intBufferSize As Integer) As Integer

    Private Declare Auto Function GetLongPathName Lib "kernel32.dll" (ByVal strShortPath As String, ByVal objStringBuilder As StringBuilder, ByVal intBufferSize As Integer) As Integer

    ''' <summary>
    ''' Returns the short path form of the specified path.
    ''' Note: The file or folder referred to by the path must exist and must 
    ''' be accessible. After the call to this function, the objStringBuilder
    ''' object will contain the short path.
    ''' </summary>
    Public Function GetShortPathName(ByVal strPath As String, Optional ByVal enumDirectoryPathLength As DirectoryPathLength = DirectoryPathLength.WindowsXP) As String
        Dim intReturnValue As Integer

        Dim objStringBuilder As New StringBuilder(enumDirectoryPathLength)

        ' Execute the Windows API function 
        intReturnValue = Utils.GetShortPathName(strPath, objStringBuilder, enumDirectoryPathLength)

        Return objStringBuilder.ToString
        ' Return result 
    End Function

    ''' <summary>
    ''' Returns the long path form of the specified path.
    ''' Note: The file or folder referred to by the path must exist and must 
    ''' be accessible. After the call to this function, the objStringBuilder
    ''' object will contain the long path.
    ''' </summary>
    Public Function GetLongPathName(ByVal strPath As String, Optional ByVal enumDirectoryPathLength As DirectoryPathLength = DirectoryPathLength.WindowsXP) As String
        Dim intReturnValue As Integer

        Dim objStringBuilder As New StringBuilder(enumDirectoryPathLength)

        ' Execute the Windows API function 
        intReturnValue = Utils.GetLongPathName(strPath, objStringBuilder, enumDirectoryPathLength)


        Return objStringBuilder.ToString
        ' Return result 
    End Function


    Public Enum DirectoryPathLength

        ''' <summary>
        ''' This the maximum lenght of a directory path allowed by
        ''' Windows XP and Windows Server 2003.
        ''' </summary>
        WindowsXP = 256

        '' Future extension can be made to support other Windows versions and
        '' their limits.
    End Enum

    Public Function AppName() As String
        Dim s1() As String
        s1 = Split(My.Application.Info.AssemblyName, "_")
        ' Returns the assembly name up to the first "_", or the whole name if there is none.
        Return s1(0)
    End Function

    ''' <summary>
    ''' Compacts in place and keeps order. Whitespace-only entries are removed too, and if every
    ''' entry is blank the array ends up empty.
    ''' </summary>
    Public Sub FilterList(ByRef t() As String)
        ' This subroutine filters out the empty strings from the array t
        Dim iCount As Integer

        iCount = 0
        For i As Integer = 0 To UBound(t)
            If Len(Trim(t(i))) <> 0 Then
                t(iCount) = t(i)
                iCount = iCount + 1
            End If
        Next
        ReDim Preserve t(iCount - 1)
    End Sub
    Public Function GetTimeZoneIndex(ByVal sTimeZone As String) As Integer
        For i As Integer = 0 To TimeZone.Length - 1
            ' Builds the key from the first 6 and last 2 characters, so "UTC+0530" becomes
            ' "UTC+05:30". The first matching entry wins.
            If InStr(TimeZone(i), Left(Trim(sTimeZone), 6) + ":" + Right(Trim(sTimeZone), 2)) > 0 Then Return (i)
        Next

    End Function
    ''' <summary>
    ''' Callers keep indices into this array, so reordering or inserting entries changes their
    ''' meaning.
    ''' </summary>
    Public TimeZone As String() = New String() {"(UTC-01:00) Azores, Cape Verde Island",
        "(UTC+00:00) Casablanca, Monrovia",
        "(UTC+00:00) Greenwich Mean Time: Dublin, Edinburgh, Lisbon, London",
        "(UTC+01:00) Amsterdam, Copenhagen, Madrid, Paris, Vilnius",
        "(UTC+01:00) Belgrad, Sarajevo, Skopje, Sofija, Zagreb",
        "(UTC+01:00) Bratislava, Budapest, Ljubljana, Prague, Warsaw",
        "(UTC+01:00) Brussels, Berlin, Bern, Rome, Stokholm, Vienna",
        "(UTC+02:00) Athens, Istanbul, Minsk",
        "(UTC+02:00) Bucharest",
        "(UTC+02:00) Cairo",
        "(UTC+02:00) Harare, Pretoria",
        "(UTC+02:00) Helsinki, Riga, Tallinn",
        "(UTC+02:00) Israel",
        "(UTC+03:00) Saudi Arabia",
        "(UTC+03:00) Moscow, St. Petersburg, Volgograd",
        "(UTC+03:00) Nairobi",
        "(UTC+03:30) Tehran",
        "(UTC+04:00) Abu Dhabi, Muscat",
        "(UTC+04:00) Baku, Tbilisi",
        "(UTC+04:30) Kabul",
        "(UTC+05:00) Ekaterinburg",
        "(UTC+05:00) Islamabad, Karachi, Teshkent",
        "(UTC+05:30) Bombay, Calcutta, Madras, New Delhi",
        "(UTC+06:00) Almaty, Dhaka",
        "(UTC+06:00) Colombo",
        "(UTC+07:00) Bangkok, Hanoi, Jakarta",
        "(UTC+08:00) Beijing, Chongquin, Hong Kong, Urumqi",
        "(UTC+08:00) Perth",
        "(UTC+08:00) Singapore",
        "(UTC+08:00) Taipei",
        "(UTC+09:00) Osaka, Sapporo, Tokyo",
        "(UTC+09:00) Seoul",
        "(UTC+09:00) Yakutsk",
        "(UTC+09:30) Adelaide",
        "(UTC+09:30) Darwin",
        "(UTC+10:00) Brisbane",
        "(UTC+10:00) Canberra, Melbourne, Sydney",
        "(UTC+10:00) Guam, Port Moresby",
        "(UTC+10:00) Hobart",
        "(UTC+10:00) Vladivostok",
        "(UTC+11:00) Magadan, Solomon Is., New Caledonia",
        "(UTC+12:00) Auckland, Wellington",
        "(UTC+12:00) Fiji, Kamchatka, Marshall Is.",
        "(UTC-02:00) Mid-Atlantic",
        "(UTC-03:00) Brasilia",
        "(UTC-03:00) Buenos Aires, Georgetown",
        "(UTC-03:30) Newfoundland",
        "(UTC-04:00) Atlantic Time (Canada)",
        "(UTC-04:00) Caracas, La Paz",
        "(UTC-05:00) Eastern Time (US & Canada)",
        "(UTC-05:00) Bogota, Lima, Quito",
        "(UTC-05:00) Indiana (East)",
        "(UTC-06:00) Central Time (US & Canada)",
        "(UTC-06:00) Mexico City, Tegucigalpa",
        "(UTC-06:00) Saskatchewan",
        "(UTC-07:00) Arizona",
        "(UTC-07:00) Mountain Time (US & Canada)",
        "(UTC-08:00) Pacific Time (US & Canada); Tijuana",
        "(UTC-09:00) Alaska",
        "(UTC-10:00) Hawaii",
        "(UTC-11:00) Midway Island, Samoa",
        "(UTC-12:00) Eniwetok, Kwajalein"}

    ''' <summary>
    ''' Call from KeyDown; SuppressKeyPress also stops the KeyPress. KeyCode ignores modifiers, so
    ''' Shift with a digit key still passes. Delete, arrows and everything else are blocked.
    ''' </summary>
    Public Sub CheckIsKeyNumeric(ByVal e As KeyEventArgs)
        'This function is to allow only numeric keyboard keys.
        'is Backspace and also allow numeric 0-9 keys from Standard keyboard and and number pad.

        Select Case e.KeyCode
            Case Windows.Forms.Keys.D0 To Windows.Forms.Keys.D9
                ' Allow Numbers from Standard keyboard
            Case Windows.Forms.Keys.NumPad0 To Windows.Forms.Keys.NumPad9
                ' Allow Numbers from number pad
            Case Windows.Forms.Keys.Back
                ' Allow backspace
            Case Else
                e.SuppressKeyPress = True
        End Select
    End Sub

    ''' <summary>
    ''' Returns the text after the last "\". "C:\dir\a.txt" gives "a.txt", and a path ending in "\"
    ''' gives "".
    ''' </summary>
    Public Function GetJustFileName(ByVal spath As String) As String
        'Returns just the filename without brackets with period in it. No length restrictions.
        Dim tempchar As String
        Dim lenpath As Integer
        lenpath = Len(spath)
        Dim temppath As String = ""
        Dim reversepath As String = ""
        Dim stop1 As Boolean = False

        If InStr(spath, "\") = 0 Then
            GetJustFileName = spath
            Exit Function
        End If

        'walk the path backwards and collect the file name into reversepath
        While Not ((lenpath > Len(spath) + 1) Or stop1)
            tempchar = ""
            tempchar = Mid(spath, lenpath, 1)
            If tempchar = "\" Then
                stop1 = True
            Else
                reversepath = tempchar + reversepath
            End If
            tempchar = Mid(reversepath, lenpath, 1)
            lenpath = lenpath - 1
        End While
        GetJustFileName = reversepath
        Exit Function

    End Function
#End Region

End Module
