''' <summary>
''' Shared helpers: a delay that keeps the window responsive, splitting of a second count into
''' hours, minutes and seconds, and collapsing of space runs; the splash screen reads the flag
''' below.
''' </summary>
Module ModUtilities

    Public Declare Function GetTickCount Lib "kernel32" () As UInteger
    ''' <summary>True once the main window is up, so the splash screen shown again by About opens no second one.</summary>
    Public bLoaded As Boolean

    ''' <summary>
    ''' Loops until WaitTime milliseconds have passed since the first tick reading, calling DoEvents
    ''' each pass so clicks and painting still run during the wait.
    ''' </summary>
    Public Sub WAIT(ByVal WaitTime As UInteger)

        Dim dStart As UInteger
        Dim dTmp As UInteger

        dStart = GetTickCount()
        dTmp = GetTickCount() - dStart
        Do While WaitTime > dTmp
            System.Windows.Forms.Application.DoEvents()
            dTmp = GetTickCount() - dStart
        Loop

    End Sub

    Function ExtractHHFromSeconds(ByVal InSeconds As Integer) As Integer
        ' Subtracting the remainder first makes the division exact, so CInt never rounds: 3725
        ' gives (3725 - 125) / 3600 = 1.
        ExtractHHFromSeconds = CInt((InSeconds - (InSeconds Mod 3600)) / 3600)
    End Function

    Function ExtractMMFromSeconds(ByVal InSeconds As Integer) As Integer
        Dim hh As Integer
        Dim mm As Integer

        hh = ExtractHHFromSeconds(InSeconds)
        ' Removes whole hours first: 3725 leaves 125, giving 2 minutes.
        InSeconds = InSeconds - (hh * 3600)
        mm = CInt((InSeconds - (InSeconds Mod 60)) / 60)

        ExtractMMFromSeconds = mm
    End Function

    Function ExtractSSFromSeconds(ByVal InSeconds As Integer) As Integer
        Dim hh As Integer
        Dim mm As Integer
        Dim ss As Integer

        hh = ExtractHHFromSeconds(InSeconds)
        mm = ExtractMMFromSeconds(InSeconds)
        ' For 3725 this is 3725 - 3600 - 120 = 5.
        ss = InSeconds - (hh * 3600) - (mm * 60)
        ExtractSSFromSeconds = ss
    End Function

    Public Function ReplaceMultipleSpacesWithSingleSpace(ByVal InputString As String) As String
        Dim tmp1 As String, result As String
        Dim i As Integer

        InputString = Trim$(InputString)
        result = ""
        ' Each pass looks at the first character, then drops it. A space followed by another space
        ' is skipped, so only the last of a run survives: "a   b" becomes "a b".
        For i = 0 To Len(InputString) - 1
            tmp1 = Left(InputString, 1)
            If tmp1 = Chr(32) And Mid(InputString, 2, 1) = Chr(32) Then
                GoTo SkipSameSpace
            End If
            result = result & tmp1
SkipSameSpace:
            InputString = Right(InputString, Len(InputString) - 1)
        Next

        ReplaceMultipleSpacesWithSingleSpace = result

    End Function

End Module
