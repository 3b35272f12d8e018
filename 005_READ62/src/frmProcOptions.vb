''' <summary>
''' Edits a processing period (start and end dates with hour, minute and second) and an
''' error-checking flag held in an AppParamsInfo, shown either as a plain OK/Cancel dialog or as one
''' step in a Previous/Next sequence. GetParametersFrom loads the controls from the parameters, and
''' each exit path then runs ParametersCorrect, then FormChanged, then CopyParametersTo in that
''' order, so invalid input keeps the form open and unchanged input is never written back.
''' FormChanged also records the outcome in AppParamsInfoCopy.ParamsEdited.
''' </summary>
Public Class frmProcOptions
    Public NextFormCopy As frmSoundingOptions
    Public AppParamsInfoCopy As AppParamsInfo

    Public Sub New(ByVal p As AppParamsInfo, ByVal SequentialMode As Boolean)
        InitializeComponent()
        StartDateBox.Format = DateTimePickerFormat.Custom
        StartDateBox.CustomFormat = "dd MMMM yyyy"
        EndDateBox.Format = DateTimePickerFormat.Custom
        EndDateBox.CustomFormat = "dd MMMM yyyy"
        ' SequentialMode decides which button pair is made visible; all four buttons are wired
        ' below.
        If SequentialMode = True Then
            ButtonNext.Visible = True
            ButtonPrevious.Visible = True
        Else
            ButtonCancel.Visible = True
            ButtonOK.Visible = True
        End If
        AppParamsInfoCopy = p
    End Sub

    Public Sub GetParametersFrom(ByVal p As AppParamsInfo)
        StartDateBox.Value = p.ProcPeriodStartDate
        EndDateBox.Value = p.ProcPeriodEndDate
        ' Str puts a leading space before a positive number, so day 45 shows as " 45", while the
        ' ValueChanged handlers write "45"; this line runs after the picker assignment above and
        ' so sets the final text.
        JulianDayStart.Text = Str(p.ProcPeriodStartDate.DayOfYear)
        JulianDayEnd.Text = Str(p.ProcPeriodEndDate.DayOfYear)
        StartHourBox.Value = p.ProcPeriodStartTime.Hour
        StartMinBox.Value = p.ProcPeriodStartTime.Min
        StartSecBox.Value = p.ProcPeriodStartTime.Sec
        EndHourBox.Value = p.ProcPeriodEndTime.Hour
        EndMinBox.Value = p.ProcPeriodEndTime.Min
        EndSecBox.Value = p.ProcPeriodEndTime.Sec
        ErrorChecker.Checked = p.ErrorCheckerEnabled(0)
    End Sub

    Private Function FormChanged() As Boolean
        ' The date pickers' text is parsed back with CDate and compared only by date, because
        ' times are held in the separate hour, minute and second boxes; Or evaluates every
        ' comparison, not just the first difference.
        If CDate(StartDateBox.Text) <> AppParamsInfoCopy.ProcPeriodStartDate.Date _
        Or CDate(EndDateBox.Text) <> AppParamsInfoCopy.ProcPeriodEndDate.Date _
        Or StartHourBox.Value <> AppParamsInfoCopy.ProcPeriodStartTime.Hour _
        Or StartMinBox.Value <> AppParamsInfoCopy.ProcPeriodStartTime.Min _
        Or StartSecBox.Value <> AppParamsInfoCopy.ProcPeriodStartTime.Sec _
        Or EndHourBox.Value <> AppParamsInfoCopy.ProcPeriodEndTime.Hour _
        Or EndMinBox.Value <> AppParamsInfoCopy.ProcPeriodEndTime.Min _
        Or EndSecBox.Value <> AppParamsInfoCopy.ProcPeriodEndTime.Sec _
        Or ErrorChecker.Checked <> AppParamsInfoCopy.ErrorCheckerEnabled(0) Then
            AppParamsInfoCopy.ParamsEdited = True
        Else
            AppParamsInfoCopy.ParamsEdited = False
        End If
        Return AppParamsInfoCopy.ParamsEdited
    End Function

    Private Function ParametersCorrect() As Boolean
        Dim DateEnd As DateTime
        Dim DateStart As DateTime
        ' Date and time controls are merged into full DateTime values so the order check also
        ' covers times on the same day.
        DateStart = New DateTime(StartDateBox.Value.Year, StartDateBox.Value.Month, _
                StartDateBox.Value.Day, StartHourBox.Value, StartMinBox.Value, StartSecBox.Value)
        DateEnd = New DateTime(EndDateBox.Value.Year, EndDateBox.Value.Month, _
                EndDateBox.Value.Day, EndHourBox.Value, EndMinBox.Value, EndSecBox.Value)
        Dim flag As Boolean = True
        If ErrorChecker.Checked = True Then
            ' Only an end before the start is rejected, so equal instants pass; for example, 10
            ' Jan 12:00:00 to 10 Jan 11:59:59 gives Compare = -1 and the message.
            If DateTime.Compare(DateEnd, DateStart) < 0 Then
                MsgBox("Ending date must be greater than starting date", MsgBoxStyle.Exclamation)
                flag = False
            End If
        End If
        Return flag
    End Function

    Private Sub CopyParametersTo(ByVal p As AppParamsInfo)
        ' .Date drops any time part, because times are stored separately through CTime.
        p.ProcPeriodStartDate = CDate(StartDateBox.Text).Date
        p.ProcPeriodEndDate = CDate(EndDateBox.Text).Date
        p.ProcPeriodStartTime.CTime(StartHourBox.Value, StartMinBox.Value, StartSecBox.Value)
        p.ProcPeriodEndTime.CTime(EndHourBox.Value, EndMinBox.Value, EndSecBox.Value)
        p.ErrorCheckerEnabled(0) = ErrorChecker.Checked
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        ' If the check fails, DialogResult is left unset and the dialog stays open; both inner
        ' branches return OK, and only the copy step differs.
        If ParametersCorrect() Then
            If FormChanged() Then
                CopyParametersTo(AppParamsInfoCopy)
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Else
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub ButtonPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrevious.Click
        If ParametersCorrect() Then
            If FormChanged() Then
                CopyParametersTo(AppParamsInfoCopy)
                ' Cancel is returned here even when the edits have already been written to
                ' AppParamsInfoCopy.
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Else
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            End If
        End If
    End Sub

    Private Sub ButtonNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNext.Click
        Dim flag As Boolean = True
        If ParametersCorrect() Then
            If FormChanged() Then
                CopyParametersTo(AppParamsInfoCopy)
                flag = True
            End If
            ' flag is True on both paths, so the next form opens whenever ParametersCorrect
            ' passes.
            If flag = True Then
                ' This form is hidden while the next form runs modally with it as owner, and the
                ' next form is disposed once ShowDialog returns.
                Me.Hide()
                NextFormCopy = New frmSoundingOptions(Me, AppParamsInfoCopy, True)
                NextFormCopy.GetParametersFrom(AppParamsInfoCopy)
                NextFormCopy.ShowDialog(Me)
                NextFormCopy.Dispose()
            End If
        End If
    End Sub

    Private Sub frmProcOptions_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Only a close started by the user asks about saving; Yes with invalid input cancels the
        ' close, No closes without copying, and Cancel keeps the form open.
        If e.CloseReason = CloseReason.UserClosing Then
            Select Case MsgBox("Do you want to save your changes before closing ? ", MsgBoxStyle.YesNoCancel)
                Case MsgBoxResult.Yes
                    If ParametersCorrect() Then
                        If FormChanged() Then
                            CopyParametersTo(AppParamsInfoCopy)
                        End If
                    Else
                        e.Cancel = True
                    End If
                Case MsgBoxResult.Cancel
                    e.Cancel = True
            End Select
        End If
    End Sub

    Private Sub EndDateBox_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EndDateBox.ValueChanged
        ' The Integer converts implicitly to text without the leading space that Str adds.
        JulianDayEnd.Text = CType(sender, DateTimePicker).Value.DayOfYear
    End Sub

    Private Sub StartDateBox_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartDateBox.ValueChanged
        JulianDayStart.Text = CType(sender, DateTimePicker).Value.DayOfYear
    End Sub
End Class
