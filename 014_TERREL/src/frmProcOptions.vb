''' <summary>
''' Dialog for choosing whether a previous continuation file is reused, the output format, a data
''' percentage threshold and a two-way MSHEET setting. It runs either standalone with OK and Cancel,
''' or as a sequential step with Previous and either Next or Terminate. The caller constructs it,
''' then calls GetParametersFrom to fill the controls. Each exit path runs ParametersCorrect, then
''' FormChanged, then CopyParametersTo, writing into the shared AppParamsInfoCopy object. MSHEET is
''' not held in that object; it is read and written directly as a separate shared value.
''' </summary>
Public Class frmProcOptions

    ''' <summary>
    ''' Holds the step created in ButtonNext_Click, either frmProcCoast or frmDiscXYPoints; it is
    ''' disposed once its modal dialog returns.
    ''' </summary>
    Public NextFormCopy As Form
    ''' <summary>
    ''' Set only in sequential mode; ButtonPrevious_Click shows this form again.
    ''' </summary>
    Public PrevFormCopy As frmInputDataFiles
    ''' <summary>
    ''' The same object the caller passed in, so edits written here are seen by the caller and by
    ''' any other form given that object.
    ''' </summary>
    Public AppParamsInfoCopy As TERREL.AppParamsInfo

    Public Sub New(ByVal form As frmInputDataFiles, ByVal p As TERREL.AppParamsInfo, ByVal SequentialMode As Boolean)
        ' This call is required by the Windows Form Designer. 
        InitializeComponent()
        ' Next appears only when a later step exists, meaning coastline or XY elevations were
        ' processed; otherwise Terminate ends the sequence at this form.
        If SequentialMode Then
            ButtonPrevious.Visible = True
            If (p.CoastLineProcessed Or p.XYElevationsProcessed) Then
                ButtonNext.Visible = True
            Else
                ButtonTerminate.Visible = True
            End If
            PrevFormCopy = form
        Else
            ButtonOK.Visible = True
            ButtonCancel.Visible = True
        End If
        AppParamsInfoCopy = p

    End Sub
    ''' <summary>
    ''' Must run after construction and before FormChanged is used, so the controls start equal to
    ''' the stored values. OutputFormatIndex is 1-based and the list is 0-based, so a stored 2
    ''' selects the second item.
    ''' </summary>
    Public Sub GetParametersFrom(ByVal p As TERREL.AppParamsInfo)

        YesButton.Checked = p.PrevTerDatFileUsed
        NoButton.Checked = Not p.PrevTerDatFileUsed
        PrevContFileBox.Text = p.PrevTerDatFile
        OutputFormatListBox.SelectedIndex = p.OutputFormatIndex - 1
        DataPercentageThresholdBox.Text = p.DataPercentageThreshold

        ' Any MSHEET value other than 0 or 1 leaves both options as the designer set them.
        If MSHEET = 0 Then
            optMSHEET_0.Checked = True
        ElseIf MSHEET = 1 Then
            optMSHEET_1.Checked = True
        End If

    End Sub
    ''' <summary>
    ''' Compares every control with the stored parameter; the threshold is compared as text. When a
    ''' difference is found it sets ParamsEdited to True, and nothing here resets it.
    ''' </summary>
    Private Function FormChanged() As Boolean
        ' Stays 0 when neither option is checked, so that case compares like option 0.
        Dim msheet_var As Integer
        If optMSHEET_0.Checked Then
            msheet_var = 0
        ElseIf optMSHEET_1.Checked Then
            msheet_var = 1
        End If
        FormChanged = False
        If (AppParamsInfoCopy.PrevTerDatFileUsed <> YesButton.Checked) Or _
        (AppParamsInfoCopy.PrevTerDatFile <> PrevContFileBox.Text) Or _
         (CDbl(AppParamsInfoCopy.OutputFormatIndex) - 1 <> OutputFormatListBox.SelectedIndex) Or _
        (AppParamsInfoCopy.DataPercentageThreshold <> DataPercentageThresholdBox.Text) Or _
        (MSHEET <> msheet_var) Then
            FormChanged = True
        End If
        If FormChanged = True Then AppParamsInfoCopy.ParamsEdited = True

    End Function
    ''' <summary>
    ''' All checks are skipped when ErrorCheckerEnabled is unchecked. Otherwise they run in order
    ''' and stop at the first failure, after showing a message.
    ''' </summary>
    Private Function ParametersCorrect() As Boolean
        If ErrorCheckerEnabled.Checked = False Then
            ParametersCorrect = True
            Exit Function
        End If

        If YesButton.Checked = True Then
            ' The file counts as missing only when it is absent as typed, absent in its long path
            ' form, and not found through IsFileWithRelPathExist.
            If Not IO.File.Exists(PrevContFileBox.Text) _
            And Not IO.File.Exists(Utils.GetLongPathName( _
            PrevContFileBox.Text, Utils.DirectoryPathLength.WindowsXP)) _
            And Not AppParamsInfoCopy.IsFileWithRelPathExist(PrevContFileBox.Text, "") Then
                MessageBox.Show("Cannot find terrain file " & PrevContFileBox.Text & " make sure it is in the correct folder ", AppName, MessageBoxButtons.OK)
                ParametersCorrect = False
                Exit Function
            End If
        End If

        ' Empty text fails this check, while text such as "12.5" passes.
        If Not IsNumeric(DataPercentageThresholdBox.Text) Then
            MessageBox.Show("Threshold value is not numerical", AppName, MessageBoxButtons.OK)
            ParametersCorrect = False
            Exit Function
        End If
        If OutputFormatListBox.SelectedIndex = -1 Then
            MessageBox.Show("Please select a format for the output file", AppName, MessageBoxButtons.OK)
            ParametersCorrect = False
            Exit Function
        End If
        ParametersCorrect = True
    End Function

    ''' <summary>
    ''' Inverse of GetParametersFrom: list index 0 is stored as OutputFormatIndex 1.
    ''' </summary>
    Private Sub CopyParametersTo(ByVal p As TERREL.AppParamsInfo)
        p.PrevTerDatFileUsed = YesButton.Checked
        p.PrevTerDatFile = PrevContFileBox.Text
        p.OutputFormatIndex = OutputFormatListBox.SelectedIndex + 1
        p.DataPercentageThreshold = DataPercentageThresholdBox.Text
        If optMSHEET_0.Checked Then
            MSHEET = 0
        ElseIf optMSHEET_1.Checked Then
            MSHEET = 1
        End If
    End Sub

    ''' <summary>
    ''' Setting DialogResult closes the modal form, so invalid input keeps the dialog open.
    ''' </summary>
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        If ParametersCorrect() Then
            If FormChanged() Then
                CopyParametersTo(AppParamsInfoCopy)
                Me.DialogResult = DialogResult.OK
            Else
                Me.DialogResult = DialogResult.OK
            End If
        End If
    End Sub
    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
    ''' <summary>
    ''' DialogResult Cancel closes this form, but any edits are already copied into the shared
    ''' object before the previous form is shown again.
    ''' </summary>
    Private Sub ButtonPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPrevious.Click
        If ParametersCorrect() Then
            If FormChanged() Then
                CopyParametersTo(AppParamsInfoCopy)
                Me.DialogResult = DialogResult.Cancel
                PrevFormCopy.Show()
            Else
                Me.DialogResult = DialogResult.Cancel
                PrevFormCopy.Show()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Any edits are copied into the shared object before the next step is built from it.
    ''' </summary>
    Private Sub ButtonNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonNext.Click
        Dim allowed2proceed As Boolean = True
        If ParametersCorrect() Then
            If FormChanged() Then
                CopyParametersTo(AppParamsInfoCopy)
                allowed2proceed = True
            End If
            If allowed2proceed = True Then
                Me.Hide()
                ' Coastline processing takes precedence. Passing Me lets the next form come back
                ' here through its own Previous button.
                If AppParamsInfoCopy.CoastLineProcessed Then
                    NextFormCopy = New frmProcCoast(Me, AppParamsInfoCopy, True)
                    DirectCast(NextFormCopy, frmProcCoast).GetParametersFrom(AppParamsInfoCopy)
                Else
                    NextFormCopy = New frmDiscXYPoints(Me, AppParamsInfoCopy, True)
                    DirectCast(NextFormCopy, frmDiscXYPoints).GetParametersFrom(AppParamsInfoCopy)
                End If
                ' Modal, so this form stays hidden until the next step closes; that step is then
                ' disposed.
                NextFormCopy.ShowDialog(Me)
                NextFormCopy.Dispose()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Only user-initiated closes prompt. Yes saves when validation passes and cancels the close
    ''' when it fails. No closes without saving, and Cancel keeps the form open.
    ''' </summary>
    Private Sub frmProcOptions_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = Windows.Forms.CloseReason.UserClosing Then
            Dim Answer As MsgBoxResult
            Answer = MsgBox("Do you want to save your changes before closing ? ", _
            MsgBoxStyle.YesNoCancel)
            If Answer = MsgBoxResult.Yes Then
                If ParametersCorrect() Then
                    If FormChanged() Then
                        CopyParametersTo(AppParamsInfoCopy)
                    End If
                Else
                    e.Cancel = True
                End If
            Else
                If Answer = MsgBoxResult.Cancel Then
                    e.Cancel = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Saves like OK, then returns to the main window and disables its sequential button so the
    ''' sequence cannot be started again.
    ''' </summary>
    Private Sub ButtonTerminate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTerminate.Click
        If ParametersCorrect() Then
            If FormChanged() Then
                CopyParametersTo(AppParamsInfoCopy)
                Me.DialogResult = DialogResult.OK
            Else
                Me.DialogResult = DialogResult.OK
            End If
            My.Forms.frmMain.SeqButton.Enabled = False
            My.Forms.frmMain.SeqButton.Text = "Sequential Mode Completed"
            My.Forms.frmMain.Show()
        End If

    End Sub

    Private Sub DataPercentageThresholdBox_keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataPercentageThresholdBox.KeyDown
        ' Key filtering is left to CheckIsKeyNumericDbl; typed text is still checked again by
        ' ParametersCorrect.
        Call CheckIsKeyNumericDbl(e)
    End Sub

    ''' <summary>
    ''' The continuation file path and its Browse button are usable only while Yes is chosen.
    ''' </summary>
    Private Sub YesButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles YesButton.CheckedChanged
        If YesButton.Checked Then
            PrevContFileBox.Enabled = True
            BrowsePrevTerFile.Enabled = True
        Else
            PrevContFileBox.Enabled = False
            BrowsePrevTerFile.Enabled = False
        End If
    End Sub

    Private Sub BrowsePrevTerFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowsePrevTerFile.Click
        Dim fileBrowser As New OpenFileDialog
        fileBrowser.Filter = "Terrel continuation file (*.sav)|*.sav|All (*.*)|*.*"
        ' The browser opens in the working directory when the box is blank, otherwise in the
        ' folder of the current path.
        If Trim(PrevContFileBox.Text) = "" Then
            fileBrowser.InitialDirectory = AppParamsInfoCopy.WorkingDirectory
        Else
            fileBrowser.InitialDirectory = System.IO.Path.GetDirectoryName(PrevContFileBox.Text)
        End If
        fileBrowser.Title = "Choose a " + AppName() + "  terrel continuation file"
        If fileBrowser.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PrevContFileBox.Text = fileBrowser.FileName
        End If
        Cursor.Current = Cursors.Default
    End Sub
End Class
