' A Windows Forms dialog for editing processing settings held in a PrtmetInfo: the grid cell
' range, the processing period, the time step and an optional time-series output file. The
' constructor keeps the given PrtmetInfo in PrtmetParamCopy, and GetParametersFrom then loads the
' controls from it. When the user clicks OK, Previous or Next, or closes the form,
' ParametersCorrect checks the entries first. FormChanged then compares them with the stored
' values, and CopyParametersTo writes them back only when something differs. Validation has to
' come first because the comparison and the copy both convert the cell boxes with CInt.
Imports System.Globalization


Public Class frmPRTMETProc
    ''' <summary>
    ''' Holds the follow-on dialog that Next creates. It is disposed as soon as its ShowDialog
    ''' returns.
    ''' </summary>
    Public PrtmetOutputInfo As frmPRTMETOutputInfo
    ''' <summary>
    ''' The form reads this parameter set for its limits and comparisons and writes accepted entries
    ''' back into it. FormChanged also sets ParamsEdited on it when any entry differs.
    ''' </summary>
    Public PrtmetParamCopy As PrtmetInfo

    Public Sub New(ByVal p As PrtmetInfo, ByVal SequentialMode As Boolean)
        Dim tmpDTformat As New DateTimeFormatInfo()
        InitializeComponent()
        StartDateBox.Format = DateTimePickerFormat.Custom
        ' FormChanged and CopyParametersTo parse the displayed Text of both pickers back with
        ' CDate, so this format must stay parseable under the current culture.
        StartDateBox.CustomFormat = "dd MMMM yyyy"
        EndDateBox.Format = DateTimePickerFormat.Custom
        EndDateBox.CustomFormat = "dd MMMM yyyy"

        ' Only the buttons for the chosen mode are made visible. Sequential mode steps with Next
        ' and Previous, and standalone mode uses OK and Cancel.
        If SequentialMode Then
            ButtonNext.Visible = True
            ButtonPrevious.Visible = True
        Else
            ButtonCancel.Visible = True
            ButtonOK.Visible = True
        End If

        PrtmetParamCopy = p

    End Sub
    Public Sub GetParametersFrom(ByVal p As PrtmetInfo)
        TimeIntervallBox.Value = p.TimeIntervalBetweenFields
        ' Str puts a leading space before non-negative numbers. CInt and IsNumeric still accept
        ' that text later.
        BeginCellxBox.Text = Str(p.MetGridBeginCell(0))
        BeginCellyBox.Text = Str(p.MetGridBeginCell(1))
        EndCellxBox.Text = Str(p.MetGridEndCell(0))
        EndCellyBox.Text = Str(p.MetGridEndCell(1))
    
        ' Only the radio button that matches the flag is checked. The other keeps its designer
        ' state.
        If p.ActualPeriodUsed Then
            ActualPeriodButton.Checked = (p.ActualPeriodUsed)
        Else
            FullTimeButton.Checked = Not (p.ActualPeriodUsed)
        End If

        AverageSelectedCellsButton.Checked = p.AverageSelectedCells

        TimeIntervalBox.Text = p.TimeInterval

        ' With an imported met file, the labels show its grid extent (1 to NX, 1 to NY) and its
        ' time span. These are the bounds that ParametersCorrect enforces. Without a file, the
        ' labels show placeholders.
        If p.MetFileImported Then
            CalmetRangeBeginCell.Text = "i= 1" + " to " + Trim(CStr(p.MetInfo.NX))
            CalmetRangeEndCell.Text = "j= 1" + " to " + Trim(CStr(p.MetInfo.NY))
            CalmetImportedBeginDate.Text = CStr(p.MetInfo.StartDateTime.Date)
            CalmetImportedBeginTime.Text = p.MetInfo.StartDateTime.TimeOfDay().ToString
            CalmetImportedEndDate.Text = CStr(p.MetInfo.EndDateTime.Date)
            CalmetImportedEndTime.Text = p.MetInfo.EndDateTime.TimeOfDay().ToString
        Else
            CalmetRangeBeginCell.Text = "---"
            CalmetRangeEndCell.Text = "---"
            CalmetImportedBeginDate.Text = "---"
            CalmetImportedBeginTime.Text = "---"
            CalmetImportedEndDate.Text = "---"
            CalmetImportedEndTime.Text = "---"
        End If


        TimeSerieFileBox.Text = p.TimeSerieOutputFile
        ' This runs after the four cell boxes are filled, so it decides the state of the file box
        ' and Browse from the loaded cell range.
        CheckTimeSerieRequired()

        StartDateBox.Value = p.ProcPeriodStartDate
        EndDateBox.Value = p.ProcPeriodEndDate
        JulianDayStart.Text = Str(p.ProcPeriodStartDate.DayOfYear)
        JulianDayEnd.Text = Str(p.ProcPeriodEndDate.DayOfYear)
        StartHourBox.Value = p.ProcPeriodStartTime.Hour
        StartMinBox.Value = p.ProcPeriodStartTime.Min
        StartSecBox.Value = p.ProcPeriodStartTime.sec
        EndHourBox.Value = p.ProcPeriodEndTime.Hour
        EndMinBox.Value = p.ProcPeriodEndTime.Min
        EndSecBox.Value = p.ProcPeriodEndTime.sec

    End Sub

    ''' <summary>
    ''' Returns False only when every control matches PrtmetParamCopy. Any single difference returns
    ''' True and sets ParamsEdited as a side effect. VB And does not short-circuit, so every CInt
    ''' and CDate conversion runs each time. Non-numeric cell text would throw here, which is why
    ''' each caller runs ParametersCorrect first. Date pickers are compared through their parsed
    ''' Text against only the date part of the stored dates.
    ''' </summary>
    Private Function FormChanged() As Boolean
        If CInt(TimeIntervallBox.Value) = PrtmetParamCopy.TimeIntervalBetweenFields _
        And CInt(BeginCellxBox.Text) = PrtmetParamCopy.MetGridBeginCell(0) _
        And CInt(BeginCellyBox.Text) = PrtmetParamCopy.MetGridBeginCell(1) _
        And CInt(EndCellxBox.Text) = PrtmetParamCopy.MetGridEndCell(0) _
        And CInt(EndCellyBox.Text) = PrtmetParamCopy.MetGridEndCell(1) _
        And TimeSerieFileBox.Text = PrtmetParamCopy.TimeSerieOutputFile _
        And CDate(StartDateBox.Text) = PrtmetParamCopy.ProcPeriodStartDate.Date _
        And CDate(EndDateBox.Text) = PrtmetParamCopy.ProcPeriodEndDate.Date _
        And CInt(StartHourBox.Value) = PrtmetParamCopy.ProcPeriodStartTime.Hour _
        And CInt(StartMinBox.Value) = PrtmetParamCopy.ProcPeriodStartTime.Min _
        And CInt(StartSecBox.Value) = PrtmetParamCopy.ProcPeriodStartTime.sec _
        And CInt(EndHourBox.Value) = PrtmetParamCopy.ProcPeriodEndTime.Hour _
        And CInt(EndMinBox.Value) = PrtmetParamCopy.ProcPeriodEndTime.Min _
        And (ActualPeriodButton.Checked = PrtmetParamCopy.ActualPeriodUsed) _
        And (AverageSelectedCellsButton.Checked = PrtmetParamCopy.AverageSelectedCells) _
        And TimeIntervalBox.Text = PrtmetParamCopy.TimeInterval _
        And CInt(EndSecBox.Value) = PrtmetParamCopy.ProcPeriodEndTime.sec Then
            Return False
        Else
            PrtmetParamCopy.ParamsEdited = True
            Return True

        End If
    End Function

    ''' <summary>
    ''' One handler filters keystrokes for all four cell boxes through CheckIsKeyNumericInt.
    ''' </summary>
    Private Sub BeginCellxBox_keyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BeginCellxBox.KeyDown, BeginCellyBox.KeyDown, EndCellxBox.KeyDown, EndCellyBox.KeyDown
        CheckIsKeyNumericInt(e)
    End Sub

    ''' <summary>
    ''' Each picker's date is combined with its hour, minute and second spinners, and the picker's
    ''' own time of day is ignored. The checks run in order: numeric, non-negative, inside the
    ''' imported grid, inside the imported time span, then end not before begin. The first failure
    ''' shows a message and returns False. Equal boundaries pass: an end cell i equal to NX, or a
    ''' begin equal to the end, is accepted. For example, a begin of 10:00:00 and an end of 09:59:59
    ''' on the same day is rejected.
    ''' </summary>
    Private Function ParametersCorrect() As Boolean
        Dim BeginDateTime As DateTime
        Dim EndDateTime As DateTime
        Dim Correct As Boolean

        BeginDateTime = New DateTime(StartDateBox.Value.Year, StartDateBox.Value.Month, StartDateBox.Value.Day, CInt(StartHourBox.Value), CInt(StartMinBox.Value), CInt(StartSecBox.Value))
        EndDateTime = New DateTime(EndDateBox.Value.Year, EndDateBox.Value.Month, EndDateBox.Value.Day, CInt(EndHourBox.Value), CInt(EndMinBox.Value), CInt(EndSecBox.Value))

        Correct = True

        ' IsNumeric also accepts decimals. For example, "2.5" passes here, and CInt later rounds
        ' it to 2 using banker's rounding.
        If Not (IsNumeric(BeginCellxBox.Text)) Or Not (IsNumeric(BeginCellyBox.Text)) Or Not (IsNumeric(EndCellxBox.Text)) Or Not (IsNumeric(EndCellyBox.Text)) Then
            MsgBox("Cell coordinnates i or j must be integer", MsgBoxStyle.Exclamation)
            Return False
        End If

        If (CInt(BeginCellxBox.Text) < 0) Or (CInt(BeginCellyBox.Text) < 0) Or (CInt(EndCellxBox.Text) < 0) Or (CInt(EndCellyBox.Text) < 0) Then
            MsgBox("Cell coordinnates i or j must be non negative", MsgBoxStyle.Exclamation)
            Return False
        End If

        ' The grid and time limits apply only when a met file has been imported. Otherwise only
        ' the sign and the begin/end order are checked.
        If PrtmetParamCopy.MetFileImported Then
            If (CInt(EndCellxBox.Text) > PrtmetParamCopy.MetInfo.NX) Then
                MsgBox("End cell i greater than Calmet end cell i", MsgBoxStyle.Exclamation)
                Return False
            End If

            If (CInt(EndCellyBox.Text) > PrtmetParamCopy.MetInfo.NY) Then
                MsgBox("End cell j greater than Calmet end cell j", MsgBoxStyle.Critical)
                Return False
            End If

            If PrtmetParamCopy.MetInfo.StartDateTime > BeginDateTime Then
                MsgBox("The beginning date must be later than the Calmet starting date")
                Return False
            End If

            If PrtmetParamCopy.MetInfo.EndDateTime < EndDateTime Then
                MsgBox("The ending date must be earlier than the Calmet ending date")
                Return False
            End If

        End If

        If EndDateTime < BeginDateTime Then
            MsgBox("Ending date must be greater than starting date", MsgBoxStyle.Exclamation)
            Return False
        End If

        Return Correct

    End Function

    ''' <summary>
    ''' Every edited value is written into p. The times go through CTime on the existing time
    ''' members, and the dates come from the parsed picker text with the time part dropped.
    ''' </summary>
    Private Sub CopyParametersTo(ByVal p As PrtmetInfo)

        p.TimeIntervalBetweenFields = CInt(TimeIntervallBox.Value)
        p.MetGridBeginCell(0) = CInt(BeginCellxBox.Text)
        p.MetGridBeginCell(1) = CInt(BeginCellyBox.Text)
        p.MetGridEndCell(0) = CInt(EndCellxBox.Text)
        p.MetGridEndCell(1) = CInt(EndCellyBox.Text)
        p.TimeSerieOutputFile = TimeSerieFileBox.Text
        p.ProcPeriodStartDate = CDate(StartDateBox.Text).Date
        p.ProcPeriodEndDate = CDate(EndDateBox.Text).Date
        p.ProcPeriodStartTime.CTime(CInt(StartHourBox.Value), CInt(StartMinBox.Value), CInt(StartSecBox.Value))
        p.ProcPeriodEndTime.CTime(CInt(EndHourBox.Value), CInt(EndMinBox.Value), CInt(EndSecBox.Value))
        p.ActualPeriodUsed = ActualPeriodButton.Checked
        p.AverageSelectedCells = AverageSelectedCellsButton.Checked
        p.TimeInterval = TimeIntervalBox.Text


    End Sub

    ''' <summary>
    ''' Invalid entries leave DialogResult unset, so the dialog stays open after the warning. Both
    ''' valid branches close with OK. The only difference is whether values are copied and
    ''' ParamsEdited is set.
    ''' </summary>
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        If ParametersCorrect() Then
            If FormChanged() Then
                CopyParametersTo(PrtmetParamCopy)
           
                DialogResult = DialogResult.OK
            Else
                DialogResult = DialogResult.OK

            End If
        End If

    End Sub
    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub
    ''' <summary>
    ''' Validates and saves exactly as OK does, but closes with Cancel. The caller therefore sees
    ''' Cancel for Previous.
    ''' </summary>
    Private Sub ButtonPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPrevious.Click

        If ParametersCorrect() Then
            If FormChanged() Then
                CopyParametersTo(PrtmetParamCopy)
            


                DialogResult = DialogResult.Cancel
            Else

                DialogResult = DialogResult.Cancel
            End If

        End If

    End Sub

    ''' <summary>
    ''' OK starts as True and is never cleared, so the output dialog opens whenever the entries are
    ''' valid. This form is hidden while that dialog runs modally with this form as owner, and the
    ''' dialog receives both this form and PrtmetParamCopy.
    ''' </summary>
    Private Sub ButtonNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonNext.Click
        Dim OK As Boolean

        OK = True
        If ParametersCorrect() Then
            If FormChanged() Then
                CopyParametersTo(PrtmetParamCopy)
                

                OK = True

            End If

            If OK Then

                Me.Hide()
                PrtmetOutputInfo = New frmPRTMETOutputInfo(Me, PrtmetParamCopy, True)

                PrtmetOutputInfo.GetParametersFrom(PrtmetParamCopy)
                PrtmetOutputInfo.ShowDialog(Me)

                PrtmetOutputInfo.Dispose()

            End If

        End If

    End Sub

    Private Sub frmPRTMETProc_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' The save prompt appears only when the close reason is UserClosing. Any other close
        ' reason skips it.
        If e.CloseReason = CloseReason.UserClosing Then

            Dim reponse As Microsoft.VisualBasic.MsgBoxResult

            ' Yes saves only when the entries pass the checks. Otherwise the form stays open after
            ' the warning. Cancel keeps it open, and No closes without saving.
            reponse = MsgBox("Do you want to save your changes before closing ? ", MsgBoxStyle.YesNoCancel)

            Select Case reponse
                Case MsgBoxResult.Yes

                    If ParametersCorrect() Then

                        If FormChanged() Then
                            CopyParametersTo(PrtmetParamCopy)


                        End If
                    Else
                        e.Cancel = True
                    End If

                Case MsgBoxResult.Cancel
                    e.Cancel = True

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Enables the file box and Browse only for a single non-zero cell. Begin and end must match in
    ''' both i and j, and begin i must not be 0 (j may be 0). For example, 3,4 to 3,4 enables them,
    ''' while 3,4 to 5,4 disables them. If any of the four boxes is blank, nothing changes.
    ''' </summary>
    Private Sub CheckTimeSerieRequired()

        If (Trim(BeginCellxBox.Text) <> "") And (Trim(BeginCellyBox.Text) <> "") And (Trim(EndCellxBox.Text) <> "") And (Trim(EndCellyBox.Text) <> "") Then

            If ((CInt(BeginCellxBox.Text) <> 0) And (CInt(BeginCellxBox.Text) = CInt(EndCellxBox.Text))) And (CInt(BeginCellyBox.Text) = CInt(EndCellyBox.Text)) Then
                TimeSerieFileBox.Enabled = True
                Browse.Enabled = True

            Else
                TimeSerieFileBox.Enabled = False
                Browse.Enabled = False
            End If

        End If

    End Sub

    Private Sub BeginCellxBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BeginCellxBox.TextChanged, BeginCellyBox.TextChanged, EndCellxBox.TextChanged, EndCellyBox.TextChanged
        ' The check runs only when the box being edited holds numeric text, so partial input in
        ' that box does not reach CInt.
        If IsNumeric(sender.Text) Then CheckTimeSerieRequired()

    End Sub

    Private Sub EndDateBox_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EndDateBox.ValueChanged
        ' Keeps the day-of-year label in step with the picker. For example, 1 February gives 32.
        JulianDayEnd.Text = CStr(CType(sender, DateTimePicker).Value.DayOfYear)
    End Sub

    Private Sub StartDateBox_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartDateBox.ValueChanged
        JulianDayStart.Text = CStr(CType(sender, DateTimePicker).Value.DayOfYear)
    End Sub

    ''' <summary>
    ''' This text box is separate from the TimeIntervallBox spinner. Through CheckIsKeyNumericDbl it
    ''' accepts decimal keystrokes, and its text is stored as TimeInterval.
    ''' </summary>
    Private Sub TimeIntervalBox_keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TimeIntervalBox.KeyDown
        CheckIsKeyNumericDbl(e)

    End Sub
End Class
