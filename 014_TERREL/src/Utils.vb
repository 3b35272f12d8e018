Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices

Public Module Utils

#Region "STRUCTURES"
    Public Structure Time
        'time structure
        Public Hour As Integer
        Public Min As Integer
        Public sec As Integer

        Public Function CTime(ByVal iHour As Integer, ByVal iMinute As Integer, ByVal iSecond As Integer) As Time
            'set a time structure
            Hour = iHour
            Min = iMinute
            sec = iSecond
            Return Me
        End Function
    End Structure
#End Region

#Region "VB_TERREL Declarations"
    ''' <summary>
    ''' Positions in this array are the indices that GetTimeZoneIndex returns, so reordering entries
    ''' changes which zone an index stands for.
    ''' </summary>
    Public TimeZone() As String = {"(UTC-01:00) Azores, Cape Verde Island", _
                                    "(UTC+00:00) Casablanca, Monrovia", _
                                    "(UTC+00:00) Greenwich Mean Time: Dublin, Edinburgh, Lisbon, London", _
                                    "(UTC+01:00) Amsterdam, Copenhagen, Madrid, Paris, Vilnius", _
                                    "(UTC+01:00) Belgrad, Sarajevo, Skopje, Sofija, Zagreb", _
                                    "(UTC+01:00) Bratislava, Budapest, Ljubljana, Prague, Warsaw", _
                                    "(UTC+01:00) Brussels, Berlin, Bern, Rome, Stokholm, Vienna", _
                                    "(UTC+02:00) Athens, Istanbul, Minsk", _
                                    "(UTC+02:00) Bucharest", _
                                    "(UTC+02:00) Cairo", _
                                    "(UTC+02:00) Harare, Pretoria", _
                                    "(UTC+02:00) Helsinki, Riga, Tallinn", _
                                    "(UTC+02:00) Israel", _
                                    "(UTC+03:00) Saudi Arabia", _
                                    "(UTC+03:00) Moscow, St. Petersburg, Volgograd", _
                                    "(UTC+03:00) Nairobi", _
                                    "(UTC+03:30) Tehran", _
                                    "(UTC+04:00) Abu Dhabi, Muscat", _
                                    "(UTC+04:00) Baku, Tbilisi", _
                                    "(UTC+04:30) Kabul", _
                                    "(UTC+05:00) Ekaterinburg", _
                                    "(UTC+05:00) Islamabad, Karachi, Teshkent", _
                                    "(UTC+05:30) Bombay, Calcutta, Madras, New Delhi", _
                                    "(UTC+06:00) Almaty, Dhaka", _
                                    "(UTC+06:00) Colombo", _
                                    "(UTC+07:00) Bangkok, Hanoi, Jakarta", _
                                    "(UTC+08:00) Beijing, Chongquin, Hong Kong, Urumqi", _
                                    "(UTC+08:00) Perth", _
                                    "(UTC+08:00) Singapore", _
                                    "(UTC+08:00) Taipei", _
                                    "(UTC+09:00) Osaka, Sapporo, Tokyo", _
                                    "(UTC+09:00) Seoul", _
                                    "(UTC+09:00) Yakutsk", _
                                    "(UTC+09:30) Adelaide", _
                                    "(UTC+09:30) Darwin", _
                                    "(UTC+10:00) Brisbane", _
                                    "(UTC+10:00) Canberra, Melbourne, Sydney", _
                                    "(UTC+10:00) Guam, Port Moresby", _
                                    "(UTC+10:00) Hobart", _
                                    "(UTC+10:00) Vladivostok", _
                                    "(UTC+11:00) Magadan, Solomon Is., New Caledonia", _
                                    "(UTC+12:00) Auckland, Wellington", _
                                    "(UTC+12:00) Fiji, Kamchatka, Marshall Is.", _
                                    "(UTC-02:00) Mid-Atlantic", _
                                    "(UTC-03:00) Brasilia", _
                                    "(UTC-03:00) Buenos Aires, Georgetown", _
                                    "(UTC-03:30) Newfoundland", _
                                    "(UTC-04:00) Atlantic Time (Canada)", _
                                    "(UTC-04:00) Caracas, La Paz", _
                                    "(UTC-05:00) Eastern Time (US & Canada)", _
                                    "(UTC-05:00) Bogota, Lima, Quito", _
                                    "(UTC-05:00) Indiana (East)", _
                                    "(UTC-06:00) Central Time (US & Canada)", _
                                    "(UTC-06:00) Mexico City, Tegucigalpa", _
                                    "(UTC-06:00) Saskatchewan", _
                                    "(UTC-07:00) Arizona", _
                                    "(UTC-07:00) Mountain Time (US & Canada)", _
                                    "(UTC-08:00) Pacific Time (US & Canada); Tijuana", _
                                    "(UTC-09:00) Alaska", _
                                    "(UTC-10:00) Hawaii", _
                                    "(UTC-11:00) Midway Island, Samoa", _
                                    "(UTC-12:00) Eniwetok, Kwajalein"}
#End Region

#Region "ROUTINES"

    Public Function ParseInpData(ByVal sLineInp() As String, ByRef index As Integer, ByRef sVar As String, ByRef sNum As String, ByVal gsParseChar As String) As Boolean
        'Parse the input file control line 
        'Find a variable name between the delimiters from the end of the last line to the first equal sign
        'Assume anything begining with an acceptable variable numeric is part of a value following the equal sign
        Dim slTmp As String
        Dim Char2, EqualSign, FirstExclam, compnum, x, ll As Integer
        Dim sComp As String

        sVar = ""
        sNum = ""
        ' The name and the "END" test are upper-cased; the value keeps its letters as they stand
        ' (file names are case-sensitive outside Windows).
        slTmp = sLineInp(index)
        ll = Len(slTmp)
        FirstExclam = InStr(slTmp, "!")
        If FirstExclam = 0 Then
            'TIMVAR or HISTOR area of input file.  Not a variable to parse.
            Return True
        End If
        ' An entry may run over several lines, so following lines are appended until a second "!"
        ' closes it. The index is ByRef and ends on the last line used, so each opened entry must
        ' close within the remaining array.
        Char2 = InStr(FirstExclam + 1, slTmp, "!")
        Do While Char2 = 0
            index += 1
            slTmp = slTmp + sLineInp(index)
            ll = Len(slTmp)
            Char2 = InStr(FirstExclam + 1, slTmp, "!")
        Loop
        EqualSign = InStr(FirstExclam + 1, slTmp, "=")
        If EqualSign = 0 Then
            If InStr(UCase(slTmp), "END") > 0 And InStr(slTmp, "!") > 0 Then
                'this is the End of the Variable list area in the input file
                Return True
            End If
            'There is a problem with the variable name
            MsgBox("There may be an error in the input control file in the line: " & slTmp)
            Return True
        End If
        ' Example: "! NX = 100 !" has "!" at 1 and "=" at 6, so 4 characters (" NX ") are taken
        ' and trimmed to "NX".
        compnum = EqualSign - FirstExclam - 1
        sVar = Mid(slTmp, FirstExclam + 1, compnum)
        sVar = UCase(LTrim(RTrim(sVar)))
        'check the variable name
        If sVar = "" Then
            sComp = "There are NO variables in the input line: " & slTmp
            MsgBox(sComp, , "No Variables")
            ' An empty name is the only case that returns False. Lines without "!", the END line
            ' and lines without "=" all return True.
            Return False
        End If
        ' For the same line x runs from 7 and stops at the closing "!" at 12, giving sNum " 100 ".
        ' Spaces are kept, so callers must trim the value.
        For x = (EqualSign + 1) To ll
            If x >= Char2 Then
                Exit For
            End If
            sComp = Mid(slTmp, x, 1)
            Select Case UCase(sComp)
                Case "!"
                Case " ", ":", "\", "/", "_", "^", "$", "~", "#", "%", "&", "{", "}", "(", ")", "@", "`", "'"
                    'these are characters seen in character values
                    sNum = sNum & sComp
                Case "0" To "9"
                    sNum = sNum + sComp
                Case "E", "D", "-", "+", "."
                    sNum = sNum + sComp
                Case "A" To "Z"
                    sNum = sNum + sComp
                Case ",", "*"
                    sNum = sNum + sComp
                ' Characters not listed, such as a second "=" or ";", are dropped from the value.
                Case Else
                    Continue For
            End Select
        Next
        Return True
    End Function

    ''' <summary>
    ''' Reads the keywords of a control file's lines from FirstLine on, through ParseInpData, and
    ''' hands each one whose value is not blank to Assign, trimmed (a blank value keeps its default).
    ''' Returns False as soon as Assign does. With AskOnErrors, more than 3 lines that cannot be
    ''' parsed ask whether to go on; No ends the reading.
    ''' </summary>
    Public Function ReadKeywords(ByVal Lines() As String, ByVal FirstLine As Integer, ByVal FileName As String, _
                                 ByVal Assign As Func(Of String, String, Boolean), ByVal AskOnErrors As Boolean) As Boolean
        Dim i As Integer = FirstLine
        Dim ErrorCount As Integer = 0
        Dim VarName As String = ""
        Dim VarVal As String = ""

        Do While i < Lines.Length
            If ParseInpData(Lines, i, VarName, VarVal, ",") Then
                If Len(Trim(VarVal)) <> 0 AndAlso Not Assign(VarName, Trim(VarVal)) Then Return False
            Else
                ErrorCount += 1
            End If
            i += 1
            If AskOnErrors AndAlso ErrorCount > 3 Then
                If MsgBox("There have been more than 3 errors in the Input File " & FileName & ".  Input file may not be a CALMET control file.  Do wish to continue reading the file?", MsgBoxStyle.YesNo, AppName()) = MsgBoxResult.Yes Then
                    ErrorCount = 0
                Else
                    Exit Do
                End If
            End If
        Loop
        Return True
    End Function

    Public Function ConvStringToBool(ByVal s As String) As Boolean
        ' Only "T" or "F" after trimming is accepted, and the test is case-sensitive. Anything
        ' else throws ApplicationException, so callers must catch it.
        If Trim(s) = "T" Then
            Return True
        ElseIf Trim(s) = "F" Then
            Return False
        Else
            Throw New ApplicationException()
        End If
    End Function

    Public Function ConvBool(ByVal b As Boolean) As String
        'convert a Boolean into its control file value T or F
        If b Then
            Return "T"
        Else
            Return "F"
        End If
    End Function

    Public Function ConvBoolToIntValue(ByVal b As Boolean) As String
        'convert a Boolean into its control file value 1 or 0
        If b Then
            Return "1"
        Else
            Return "0"
        End If
    End Function

    Public Sub ConvSecIntoMinAndSec(ByVal MinutesAndSeconds As Integer, ByRef Seconds As Integer, ByRef Minutes As Integer)
        'split the seconds of an hour into minutes and seconds (3600 gives 59 minutes 60 seconds)
        Minutes = MinutesAndSeconds \ 60
        Seconds = MinutesAndSeconds Mod 60
        If Minutes = 60 Then
            Minutes = 59
            Seconds = 60
        End If
    End Sub

    'public routines call to private routine
    Public Function TwoDigitString(ByVal i As Integer) As String
        'if integer is 9 or less, make a two-digit string with leading 0
        'otherwise,just return the integer as a string
        If i < 10 Then
            TwoDigitString = "0" & i
        Else
            TwoDigitString = CType(i, String)
        End If
    End Function

    Public Function getDate(ByVal day As Integer, ByVal month As Integer, ByVal year As Integer) As String
        'return a date as dd/mm/yyyy string
        Dim c As String = "/"
        ' Values of 100 or more are not padded, so a four-digit year passes through whole. Day 3
        ' and month 7 become "03/07".
        getDate = TwoDigitString(day) & c & TwoDigitString(month) & c & TwoDigitString(year)
    End Function

    Public Function getTime(ByVal Hour As Integer, ByVal Min As Integer, ByVal Sec As Integer) As String
        'return a time as HH:MM:SS string
        Dim c As String = ":"
        getTime = TwoDigitString(Hour) & c & TwoDigitString(Min) & c & TwoDigitString(Sec)
    End Function

    Public Function ReadParamFile(ByVal ParamFileName As String, ByRef nx As Integer, ByRef ny As Integer) As Boolean
        Dim paramStr As String = System.IO.File.ReadAllText(ParamFileName)
        ' The text is split on every lower-case "c" and then on "parameter(". The first fragment
        ' that contains "mxnx=" supplies both values, and the match is case-sensitive.
        Dim pLines() As String = Split(paramStr, "c")
        Dim pLine() As String
        Dim pArgs() As String
        Dim x, k, iPos As Integer
        For x = 0 To pLines.Length - 1
            pLine = Split(pLines(x), "parameter(")
            For k = 0 To pLine.Length - 1
                iPos = InStr(pLine(k), "mxnx=")
                If iPos > 0 Then
                    pArgs = Split(pLine(k), ",")
                    iPos = InStr(Trim(pArgs(0)), "=")
                    ' InStr gives the 1-based position of "=", which used as a 0-based Substring
                    ' start skips the "=". "mxnx=100,mxny=200,..." gives nx 100 and ny 200. A
                    ' non-numeric value throws.
                    nx = CType(Trim(pArgs(0).Substring(iPos)), Integer)
                    iPos = InStr(Trim(pArgs(1)), "=")
                    ny = CType(Trim(Trim(pArgs(1)).Substring(iPos)), Integer)
                    Return True
                End If
            Next
        Next
        ' False means no fragment contained "mxnx=". Errors from reading the file are not caught.
        Return False
    End Function

#Region "DECLARES for Path Name Conversions"
    Public Enum DirectoryPathLength As Integer
        WindowsXP = 256
    End Enum

    Public Function GetShortPathName(ByVal strPath As String, Optional ByVal enumDirectoryPathLength As DirectoryPathLength = DirectoryPathLength.WindowsXP) As String
        Dim objStringBuilder As New StringBuilder(enumDirectoryPathLength)
        Dim length As Integer
        ' This call binds to the kernel32 declaration below, not to this wrapper, because its
        ' argument list matches (String, StringBuilder, Integer). The enum value serves as both
        ' the buffer capacity and the size passed in characters.
        ' A path of Nothing is passed as "": both give an empty result (Mono cannot marshal Nothing here).
        length = GetShortPathName(strPath & "", objStringBuilder, enumDirectoryPathLength)
        Return objStringBuilder.ToString
    End Function

    Public Function GetLongPathName(ByVal strPath As String, Optional ByVal enumDirectoryPathLength As DirectoryPathLength = DirectoryPathLength.WindowsXP) As String
        Dim objStringBuilder As New StringBuilder(enumDirectoryPathLength)
        Dim length As Integer
        length = GetLongPathName(strPath & "", objStringBuilder, enumDirectoryPathLength)
        Return objStringBuilder.ToString
    End Function

    ''' <summary>
    ''' Auto marshals strings as Unicode on NT-based Windows, so the wide form of the API is used.
    ''' </summary>
    Private Declare Auto Function GetShortPathName Lib "kernel32.dll" ( _
        ByVal strLongPath As String, _
        ByVal objStringBuilder As StringBuilder, _
        ByVal intBufferSize As Integer) As Integer

    Private Declare Auto Function GetLongPathName Lib "kernel32.dll" ( _
        ByVal strShortPath As String, _
        ByVal objStringBuilder As StringBuilder, _
        ByVal intBufferSize As Integer) As Integer

#End Region

    Public Function AppName() As String
        Dim s As String = My.Application.Info.AssemblyName
        Dim s2() As String = Split(s, "_")
        ' The result is the assembly name up to its first "_", or the whole name if it has none.
        Return s2(0)
    End Function

    Public Sub FilterList(ByRef t() As String)
        'FilterList remove any blank lines from the text box
        Dim x, i As Integer

        i = 0
        For x = 0 To UBound(t)
            If Len(Trim(t(x))) <> 0 Then
                t(i) = t(x)
                i += 1
            End If
        Next x
        ' All kept entries are moved to the front in their original order. If every entry is
        ' blank, i is 0 and ReDim to -1 leaves an empty array.
        ReDim Preserve t(i - 1)
    End Sub

    Public Sub RemoveSingleSeparatorFromList(ByRef t() As String, ByVal sep As String)
        'remove a commas from the text box
        Dim x, i As Integer

        i = 0
        For x = 0 To UBound(t)
            ' Every separator becomes a space, so "1,2" stays a single entry "1 2" and is not
            ' split. An entry made only of separators turns blank and is removed.
            t(x) = t(x).Replace(sep, " ")
            If Len(Trim(t(x))) <> 0 Then
                ' Kept entries are trimmed here, unlike in FilterList.
                t(i) = Trim(t(x))
                i += 1
            End If
        Next
        ReDim Preserve t(i - 1)
    End Sub

    ''' <summary>
    ''' If nothing matches, the function falls through and returns 0, the same index as the first
    ''' entry.
    ''' </summary>
    Public Function GetTimeZoneIndex(ByVal sTimeZone As String) As Integer
        Dim iTimeZoneIndex As Integer
        'set the timezone combobox
        For iTimeZoneIndex = 0 To TimeZone.Length - 1
            ' The key is the first 6 and last 2 characters joined by ":". For example, "UTC+0530"
            ' becomes "UTC+05:30" and matches "(UTC+05:30) Bombay...". Several entries share an
            ' offset, so the first one wins: "UTC+0100" gives index 3.
            If (InStr(TimeZone(iTimeZoneIndex), Left(Trim(sTimeZone), 6) & ":" & Right(Trim(sTimeZone), 2)) > 0) Then
                Return iTimeZoneIndex
            End If
        Next
    End Function

    Public Sub CheckIsKeyNumericInt(ByVal e As KeyEventArgs)
        'checks that the value of the key entered is a digit
        If ((e.KeyCode < Keys.D0 Or e.KeyCode > Keys.D9) _
                        And (e.KeyCode < Keys.NumPad0 Or e.KeyCode > Keys.NumPad9) _
                        And e.KeyCode <> Keys.Back _
                        ) Then
            e.SuppressKeyPress = True
        End If
    End Sub
    Public Sub CheckIsKeyNumericDbl(ByVal e As KeyEventArgs)
        'checks that the value of the key entered is part of a positive or negative number
        If ((e.KeyCode < Keys.D0 Or e.KeyCode > Keys.D9) _
            And (e.KeyCode <> Keys.OemPeriod) _
            And (e.KeyCode <> Keys.OemMinus) _
            And (e.KeyCode < Keys.NumPad0 Or e.KeyCode > Keys.NumPad9) _
            And e.KeyCode <> Keys.Back _
            ) Then
            e.SuppressKeyPress = True
        End If
    End Sub

    Public Function ConvLatLonToSignedDbl(ByVal latLonVal As TextBox, ByVal Hem As ComboBox) As Double
        'if the textbox value is empty return 0, 
        'otherwise, if the combobox value is "South" return the textbox value *-1 as a double
        'else if the combobox value is "North" return the textbox value as a double
        ConvLatLonToSignedDbl = Nothing
        ' Empty or blank text returns 0. Other text is converted with the current culture and
        ' throws if it is not a number.
        If Trim(latLonVal.Text) <> "" Then
            ' Index 1 of the combo box makes the value negative. Any other index, including -1 for
            ' no selection, keeps it positive.
            If Hem.SelectedIndex = 1 Then
                Return -1 * CType(latLonVal.Text, Double)
            Else
                Return CType(latLonVal.Text, Double)
            End If
        End If
    End Function

    Public Function ConvLatDblToString(ByVal Lat As Double) As String
        'if the double value is positive, return the double value as a string
        'else return the absolute value of the double as a string
        If Lat >= 0.0 Then
            ' Zero is written as "0N". The number text follows the current culture.
            Return CType(Lat, String) & "N"
        Else
            Return CType(Math.Abs(Lat), String) & "S"
        End If
    End Function
    Public Function ConvLonDblToString(ByVal Lon As Double) As String
        'if the double value is positive, return the double value as a string
        'else return the absolute value of the double as a string
        If Lon >= 0.0 Then
            Return CType(Lon, String) & "E"
        Else
            Return CType(Math.Abs(Lon), String) & "W"
        End If
        End Function

    Public Function ConvLatStringToDbl(ByVal Lat As String) As Double
        'if the rightmost character of Lat is "N", return the double value of Lat
        'else Return the double of negative Lat
        If Right(Trim(Lat), 1) = "N" Then
            Return CType(Left(Trim(Lat), Trim(Lat).Length - 1), Double)
        Else
            Return CType("-" & Left(Trim(Lat), Trim(Lat).Length - 1), Double)
        End If
    End Function
    Public Function ConvLonStringToDbl(ByVal Lon As String) As Double
        'if the rightmost character of Lon is "E", return the double value of Lon
        'else Return the double of negative Lon
        If Right(Trim(Lon), 1) = "E" Then
            Return CType(Left(Trim(Lon), Trim(Lon).Length - 1), Double)
        Else
            Return CType("-" & Left(Trim(Lon), Trim(Lon).Length - 1), Double)
        End If
    End Function

    Public Sub AddLineTo(ByRef s1 As String, ByVal s2 As String)
        'add a line to the end of a string s1 (probably used for the error log string)
        Dim Cr As String = Chr(13) & Chr(10)
        ' Each call ends the text with CR LF, so the result always finishes with a line break.
        s1 = s1 & s2 & Cr
    End Sub

    ''' <summary>
    ''' Creates the folder and returns it, or Nothing when that name cannot be created; the
    ''' callers then show their "Unable to create" message.
    ''' </summary>
    Public Function CreateFolder(ByVal sPath As String) As System.IO.DirectoryInfo
        Try
            Return System.IO.Directory.CreateDirectory(sPath)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Function GetJustFileName(ByVal spath As String) As String
        Dim [Char] As Integer
        Dim sChar As String = ""
        Dim sReturn As String = ""
        Dim sFilename As String = ""
        Dim bCharFound As Boolean = False
        [Char] = Len(spath)
        'if the path has no slashes return the path
        If InStr(spath, "\") = 0 Then
            Return spath
        End If

        ' The loop walks back from the last character until it finds "\". For example,
        ' "C:\data\in.txt" gives "in.txt", and a path ending in "\" gives "". Only "\" counts as a
        ' separator.
        Do Until [Char] > Len(spath) + 1 Or bCharFound
            'loop from the end to the beginning 
            'because the string may contain extension or v1 or v2 in it.
            sFilename = ""
            sFilename = Mid(spath, [Char], 1)
            If sFilename = "\" Then
                bCharFound = True
            Else
                sReturn = sFilename & sReturn
            End If
            sChar = Mid(sReturn, [Char], 1)
            [Char] = [Char] - 1
        Loop
        Return sReturn
    End Function

#End Region

End Module
