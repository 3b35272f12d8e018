Public Class frmProcOptions

    '----------------------------------------------------
    'COPY OF PARAMETERS AND VARIABLES FROM PRIOR DIALOG
    '---------------------------------------------------

    Public NextFormCopy As frmStations 'The next form:  frmStations 

    Public AppParamsInfoCopy As AppParamsInfo 'AppParamsInfo object variable which will hold the current value of the parameters.
    '-------------------------------------------------------------------------------------------------------

    Sub New(ByVal p As AppParamsInfo, ByVal SequentialMode As Boolean)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' CopyParametersTo and FormChanged parse this format back with CDate.
        With StartDateBox
            .Format = DateTimePickerFormat.Custom
            .CustomFormat = "dd MMMM yyyy"
        End With

        With EndDateBox
            .Format = DateTimePickerFormat.Custom
            .CustomFormat = "dd MMMM yyyy"
        End With


        'In our SMERGE as we just pass throug the sequence we display only the NEXT and PREVIOUS buttons
        'If this form is called from the OUTPUT FILE menu o SNOTEL data DOWNLOAD menu we will display 
        'only OK and CANCEL buttons.
        If SequentialMode Then
            ButtonNext.Visible = True
            ButtonPrevious.Visible = True
        Else
            ButtonCancel.Visible = True
            ButtonOK.Visible = True
        End If

        'Linking the AppParamsInfo object variable containing the values of all parameters of the software (it is passed by reference
        'from one form to the next in the sequence)
        'This reduces the coupling between the Forms and lowers the cohesion which makes the programming easier.
        AppParamsInfoCopy = p

    End Sub

    Public Sub GetParametersFrom(ByVal p As AppParamsInfo)

        'The dates in AppParamsInfo contains only the date (the time part is set to 0:00:00
        'we are adding the hours, min and seconds to obtain the complete DATE TIME object  
        'ARS.DateTimeInfo has fields for hr,min and s.
        StartDateBox.Value = p.ProcPeriodStartDate 'Coomes from AppParamsInfo
        EndDateBox.Value = p.ProcPeriodEndDate

        ' These labels are set directly because assigning the same Value a picker already holds
        ' raises no ValueChanged. Str adds a leading space for positive numbers, so day 45 shows "
        ' 45", while the handlers below show "45".
        JulianDayStart.Text = Str(p.ProcPeriodStartDate.DayOfYear)
        JulianDayEnd.Text = Str(p.ProcPeriodEndDate.DayOfYear)

        'Next, the time part StartHourBox.Value... are set from the ARS.DateTimeInfo object 
        StartHourBox.Value = p.ProcPeriodStartTime.Hour
        ' NumericUpDown.Value throws if a stored value is outside the box range (0–59 here, 0–23
        ' for hours).
        StartMinBox.Value = p.ProcPeriodStartTime.Min
        StartSecBox.Value = p.ProcPeriodStartTime.sec

        EndHourBox.Value = p.ProcPeriodEndTime.Hour
        EndMinBox.Value = p.ProcPeriodEndTime.Min
        EndSecBox.Value = p.ProcPeriodEndTime.sec

        'Setting the TimeZone only if is set to some value, leaving the defaul (=-1) otherwise
        If p.TimeZoneIndex <> -1 Then TimeZoneBox.SelectedIndex = p.TimeZoneIndex
    End Sub

    ''' <summary>
    ''' This also sets ParamsEdited as a side effect. It only ever sets it to True, never back.
    ''' Callers must run it before CopyParametersTo, or the compare would always find no change.
    ''' </summary>
    Private Function FormChanged() As Boolean
        'Compares each parameter in AppParamsInfo object with the one set by the user.
        'The dates are compared with the date part only of the values in AppParamsInfo.

        'In this case we need only check that the month, day and year match as the time part is not displayed.
        If CDate(StartDateBox.Text) <> AppParamsInfoCopy.ProcPeriodStartDate.Date Or CDate(EndDateBox.Text) <> AppParamsInfoCopy.ProcPeriodEndDate.Date Or Convert.ToInt32(StartHourBox.Value) <> AppParamsInfoCopy.ProcPeriodStartTime.Hour _
            Or Convert.ToInt32(StartMinBox.Value) <> AppParamsInfoCopy.ProcPeriodStartTime.Min Or Convert.ToInt32(StartSecBox.Value) <> AppParamsInfoCopy.ProcPeriodStartTime.sec Or _
            Convert.ToInt32(EndHourBox.Value) <> AppParamsInfoCopy.ProcPeriodEndTime.Hour Or Convert.ToInt32(EndMinBox.Value) <> AppParamsInfoCopy.ProcPeriodEndTime.Min Or _
            Convert.ToInt32(EndSecBox.Value) <> AppParamsInfoCopy.ProcPeriodEndTime.sec Or TimeZoneBox.SelectedIndex <> AppParamsInfoCopy.TimeZoneIndex Then

            AppParamsInfoCopy.ParamsEdited = True
            Return True

        Else
            Return False

        End If
    End Function


    Private Function ParametersCorrect() As Boolean

        ''''''''''''''''''''''''''''''''''''''''''''''''''''
        'CHECK PROCESSING PERIOD FOR CONSISTENCY
        'AND CORRECTNESS AND TIME ZONE (tZoneIndex set)

        Dim sdate, edate As DateTime ' This is just a different format used locally. It is not related to AppParamsInfo 

        ' The picker's own time of day is ignored; the spin boxes supply it. Their designer limits
        ' (hours 0–23, minutes and seconds 0–59) keep this constructor from throwing.
        sdate = New DateTime(StartDateBox.Value.Year, StartDateBox.Value.Month, StartDateBox.Value.Day, _
                             Convert.ToInt32(StartHourBox.Value), Convert.ToInt32(StartMinBox.Value), Convert.ToInt32(StartSecBox.Value))

        edate = New DateTime(EndDateBox.Value.Year, EndDateBox.Value.Month, EndDateBox.Value.Day, _
                             Convert.ToInt32(EndHourBox.Value), Convert.ToInt32(EndMinBox.Value), Convert.ToInt32(EndSecBox.Value))

        'We assume that the parameters are write format: the only check we make is that the end date must be later than the start date
        ParametersCorrect = True

        ' An end equal to the start passes. Only an end strictly earlier than the start is
        ' rejected.
        If edate.CompareTo(sdate) < 0 Then
            MsgBox("Ending date must be greater than starting date", MsgBoxStyle.Exclamation)
            Return False
        End If

        ' SelectedIndex stays -1 when GetParametersFrom finds no stored zone, so the user must
        ' pick one here.
        If TimeZoneBox.SelectedIndex < 0 Then
            MsgBox("A time zone must be selected", MsgBoxStyle.Exclamation)
            Return False
        End If


    End Function

    Private Sub CopyParametersTo(ByVal p As AppParamsInfo)


        ' The date is read back by parsing the shown text, so the custom format set in New must
        ' stay one that CDate can parse.
        p.ProcPeriodStartDate = CDate(Me.StartDateBox.Text).Date
        p.ProcPeriodEndDate = CDate(Me.EndDateBox.Text).Date


        p.ProcPeriodStartTime.CTime(Convert.ToInt32(StartHourBox.Value), Convert.ToInt32(StartMinBox.Value), Convert.ToInt32(StartSecBox.Value))
        p.ProcPeriodEndTime.CTime(Convert.ToInt32(EndHourBox.Value), Convert.ToInt32(EndMinBox.Value), Convert.ToInt32(EndSecBox.Value))

        'ONLY WIND GUST DATA ARE AVAILABLE IN GMT, THEREFORE ADOPTED AS GENERAL RULE SOME INTERNAL CONVERSION WILL BE PERFORMED TO DISPLAY VALUES TO THE USER
        p.TimeZoneIndex = TimeZoneBox.SelectedIndex ' selected active station timezone!!
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click

        If ParametersCorrect() Then
            If FormChanged() Then
                CopyParametersTo(AppParamsInfoCopy)
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Else
                ' DialogResult is set only after the check passes. If the check fails, the dialog
                ' stays open for correction.
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click

        'If in that case I will not use the window close event I would need to manage the return parameters here
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub ButtonPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrevious.Click

        If ParametersCorrect() Then
            If FormChanged() Then
                CopyParametersTo(AppParamsInfoCopy)
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Else
                Me.DialogResult = Windows.Forms.DialogResult.Cancel

            End If
        End If

    End Sub

    Private Sub ButtonNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNext.Click
        Dim close_this_form As Boolean
        close_this_form = True
        If ParametersCorrect() Then
            If FormChanged() Then
                CopyParametersTo(AppParamsInfoCopy)
                close_this_form = True
            End If
            If close_this_form Then
                Me.Hide()
                ' The next step gets this form and the same AppParamsInfoCopy, after any changes
                ' have been copied into it.
                NextFormCopy = New frmStations(Me, AppParamsInfoCopy, True)
                NextFormCopy.GetParametersFrom(AppParamsInfoCopy)
                NextFormCopy.ShowDialog(Me)
                NextFormCopy.Dispose()
            End If

        End If
    End Sub

    'Processing the window (form) close event
    'If this form has been closed by clicking on the 'X' button on the form or on cancel button
    'we check if the parameters have been corrected set and changed by the user and if
    'all the changes should be saved before closing the form
    'Thus the method doesn't suffers of what is often called the "last button clicked" problem
    'why?
    'Because a check if the parameters changed is perofmred upon the window close event for ANY command button
    'clicked or botton not clicked ('X').
    Private Sub frmProcOptions_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim result As MsgBoxResult

        ' Only a user close asks to save. No closes without saving, and Cancel keeps the form
        ' open. On Yes, values that fail ParametersCorrect show its message and the form stays
        ' open.
        If e.CloseReason = CloseReason.UserClosing Then
            result = MsgBox("Do you want to save your changes before closing ? ", MsgBoxStyle.YesNoCancel)
            If result = MsgBoxResult.Yes Then

                If ParametersCorrect() Then
                    If FormChanged() Then
                        CopyParametersTo(AppParamsInfoCopy)

                    End If
                Else
                    e.Cancel = True
                End If
            ElseIf result = MsgBoxResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub EndDateBox_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EndDateBox.ValueChanged
        ' DayOfYear runs from 1 to 366.
        JulianDayEnd.Text = CType(sender, DateTimePicker).Value.DayOfYear
    End Sub

    Private Sub StartDateBox_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartDateBox.ValueChanged
        JulianDayStart.Text = CType(sender, DateTimePicker).Value.DayOfYear
    End Sub

End Class
