''' <summary>
''' Edits the snow options held in an AppParamsInfo: a land-use table of eight values per row, a
''' two-row age table with one column per land-use row, a date range, two numeric text fields and
''' several option buttons. GetParametersFrom loads the object into the controls. It must fill
''' SnowCoveredLUTable before the age table, because UpdateSnowListRowHeaderIDs sizes and labels the
''' age columns from the land-use rows. Each exit path (OK, Terminate, Previous, or closing with
''' Yes) runs ParametersCorrect, then FormChanged, then CopyParametersTo on AppParamsInfoCopy. A
''' failed check leaves the form open.
''' </summary>
Public Class frmSnowOptions

    ''' <summary>
    ''' Assigned only in sequential mode, and ButtonPrevious_Click shows this form when the user
    ''' steps back.
    ''' </summary>
    Public PrevFormCopy As frmLandUseOptions
    ''' <summary>
    ''' FormChanged compares the controls against this object and sets its ParamsEdited flag.
    ''' CopyParametersTo writes the edits into it.
    ''' </summary>
    Public AppParamsInfoCopy As AppParamsInfo

    Public Sub New(ByVal form As frmLandUseOptions, ByVal p As AppParamsInfo, ByVal SequentialMode As Boolean)

        'Set up form for sequential or single use
        InitializeComponent()
        ' Sequential mode shows the Previous and Terminate buttons, and single use shows OK and
        ' Cancel.
        If SequentialMode Then
            ButtonPrevious.Visible = True
            ButtonTerminate.Visible = True
            PrevFormCopy = form
        Else
            ButtonOK.Visible = True
            ButtonCancel.Visible = True
        End If

        'Initialize input parameters
        AppParamsInfoCopy = p

    End Sub

    Public Sub GetParametersFrom(ByVal p As AppParamsInfo)

        'Initialize table values
        SnowCoveredLUTable.Rows.Clear()
        ' An empty list has an upper bound of -1, so the loop is skipped and the table stays
        ' cleared. Entries that are Nothing leave their cells blank.
        If p.SnowCoveredLUList.GetUpperBound(0) >= 0 Then
            For i = 0 To p.SnowCoveredLUList.GetUpperBound(0)
                SnowCoveredLUTable.Rows.Insert(i)
                For j = 0 To p.SnowCoveredLUList.GetUpperBound(1)
                    If Not IsNothing(p.SnowCoveredLUList(i, j)) Then SnowCoveredLUTable.Item(j, i).Value = p.SnowCoveredLUList(i, j)
                Next
            Next
            SnowCoveredLUTable.UpdateHeaderRowsIndex()
        End If

        'SnowAgeAdjustTable initialization
        SnowAgeAdjustTable.RowCount = 2
        SnowAgeAdjustTable.Rows(0).HeaderCell.Value = "Time Scale (days)"
        SnowAgeAdjustTable.Rows(1).HeaderCell.Value = "Albedo reduction factor"
        ' The age list is indexed (land-use column, row), the reverse of SnowCoveredLUList's (row,
        ' column) order. Its columns are rebuilt before values are filled in.
        If p.SnowAgeAdjustList.GetUpperBound(0) >= 0 Then
            UpdateSnowListRowHeaderIDs()

            'Data is available, applied to SnowAgeAdjust table
            For i = 0 To p.SnowAgeAdjustList.GetUpperBound(1)
                For j = 0 To SnowAgeAdjustTable.ColumnCount - 1
                    If Not IsNothing(p.SnowAgeAdjustList(j, i)) Then SnowAgeAdjustTable.Item(j, i).Value = p.SnowAgeAdjustList(j, i)
                Next
            Next
        End If


        'Set Options Form values
        StartDateBox.Value = p.StartDate
        EndDateBox.Value = p.EndDate
        HeightScaleBox.Text = p.HeightScale
        MinSnowDepthBox.Text = p.MinSnowDepth
        ComputedButton.Checked = p.ConputedSurfaceRoughness
        ' Each pair of buttons is set to opposite states, so exactly one of them reflects the
        ' stored flag.
        TableDefinedButton.Checked = Not p.ConputedSurfaceRoughness
        Computed2Button.Checked = p.ConputedSurfaceAlbedo
        TableDefined2Button.Checked = Not p.ConputedSurfaceAlbedo
        OneGeoDatButton.Checked = p.OneGeoDatUsed

    End Sub

    Private Sub UpdateSnowListRowHeaderIDs()

        'Update LU IDs if new records have been added
        Dim OldColumnCount As Integer = SnowAgeAdjustTable.ColumnCount
        ' The last land-use row is treated as the blank entry row. For example, 4 table rows give
        ' 3 age columns, and a single row gives 0 age columns.
        SnowAgeAdjustTable.ColumnCount = SnowCoveredLUTable.RowCount - 1
        SnowAgeAdjustTable.Enabled = True
        For i = 0 To SnowCoveredLUTable.RowCount - 2
            If Not IsNothing(SnowCoveredLUTable(0, i).Value) Then
                ' Each column's header comes from the first cell of the matching land-use row. A
                ' row whose first cell is Nothing keeps its old header.
                SnowAgeAdjustTable.Columns(i).HeaderText = "ID=" & SnowCoveredLUTable(0, i).Value
                ' Copies the width of column 1 when the table has at least two columns.
                If SnowAgeAdjustTable.ColumnCount > 1 Then SnowAgeAdjustTable.Columns(i).Width = SnowAgeAdjustTable.Columns(1).Width
            End If
        Next
        ' Only the columns added in this call are filled with "0.0", so existing values survive.
        ' For example, growing from 2 to 3 columns sets column 2 in both rows.
        If SnowAgeAdjustTable.ColumnCount > OldColumnCount Then
            For j = 0 To SnowAgeAdjustTable.RowCount - 1
                For i = OldColumnCount To SnowAgeAdjustTable.ColumnCount - 1
                    SnowAgeAdjustTable(i, j).Value = "0.0"
                Next
            Next
        End If

    End Sub

    ''' <summary>
    ''' Tables whose dimensions differ from the stored arrays count as changed without any cell
    ''' comparison. Otherwise every cell is compared with &lt;&gt;, and the dates, text fields and
    ''' the two Computed buttons are compared after that.
    ''' </summary>
    Private Function FormChanged() As Boolean

        'Returns true if dialog values changed

        Dim Modified As Boolean = False
        Dim i As Integer, j As Integer

        'SnowCoveredLUTable
        If SnowCoveredLUTable.Rows.Count - 1 <> AppParamsInfoCopy.SnowCoveredLUList.GetUpperBound(0) Then
            Modified = True
        Else
            For i = 0 To AppParamsInfoCopy.SnowCoveredLUList.GetUpperBound(0)
                For j = 0 To AppParamsInfoCopy.SnowCoveredLUList.GetUpperBound(1)
                    If AppParamsInfoCopy.SnowCoveredLUList(i, j) <> SnowCoveredLUTable.Item(j, i).Value Then Modified = True
                Next
            Next
        End If

        'SnowAgeAdjustTable
        If SnowAgeAdjustTable.Columns.Count - 1 <> AppParamsInfoCopy.SnowAgeAdjustList.GetUpperBound(0) Or SnowAgeAdjustTable.Rows.Count - 1 <> AppParamsInfoCopy.SnowAgeAdjustList.GetUpperBound(1) Then
            Modified = True
        Else
            For i = 0 To AppParamsInfoCopy.SnowAgeAdjustList.GetUpperBound(0)
                For j = 0 To AppParamsInfoCopy.SnowAgeAdjustList.GetUpperBound(1)
                    If AppParamsInfoCopy.SnowAgeAdjustList(i, j) <> SnowAgeAdjustTable(i, j).Value Then Modified = True
                Next
            Next
        End If

        'Options Dialog
        If AppParamsInfoCopy.StartDate <> StartDateBox.Value Or AppParamsInfoCopy.EndDate <> EndDateBox.Value Or _
           AppParamsInfoCopy.HeightScale <> HeightScaleBox.Text Or AppParamsInfoCopy.MinSnowDepth <> MinSnowDepthBox.Text _
           Or AppParamsInfoCopy.ConputedSurfaceRoughness <> ComputedButton.Checked Or AppParamsInfoCopy.ConputedSurfaceAlbedo <> Computed2Button.Checked Then Modified = True

        ' This is a side effect of the check: the flag is set here but never cleared.
        If Modified Then AppParamsInfoCopy.ParamsEdited = True
        Return Modified

    End Function

    ''' <summary>
    ''' When the checker box is unchecked, every value is accepted.
    ''' </summary>
    Private Function ParametersCorrect() As Boolean

        'Returns true if values entered by user are good

        Dim ParamOk As Boolean = True

        'If error checker is disabled, return immediatelly
        If Not ErrorCheckerEnabled.Checked Then Return True

        'Check start/end Date order
        If DateDiff(DateInterval.Hour, StartDateBox.Value, EndDateBox.Value) < 0 Then
            ' DateDiff counts whole hours from start to end, so equal dates pass. For example, a
            ' start at 10:00 and an end at 09:00 on the same day gives -1, which fails.
            MessageBox.Show("The start date must be earlier than the end date", AppName, MessageBoxButtons.OK)
            Return False
        End If

        Return ParamOk

    End Function

    Private Sub CopyParametersTo(ByVal p As AppParamsInfo)

        'Copy app params from the dialog box to the copied parameters
        Dim i As Integer, j As Integer

        'Tables
        SnowCoveredLUTable.DeleteEmptyRows()
        ' A trailing row with an empty first cell is left out of the array. For example, 5 rows
        ' with an empty last row give an upper bound of 3.
        If IsNothing(SnowCoveredLUTable.Item(0, SnowCoveredLUTable.RowCount - 1).Value) Then
            ' The width is fixed at 8 values (0 to 7), so the loop below reads 8 table columns for
            ' every row.
            ReDim p.SnowCoveredLUList(0 To SnowCoveredLUTable.Rows.Count - 2, 0 To 7)
        Else
            ReDim p.SnowCoveredLUList(0 To SnowCoveredLUTable.Rows.Count - 1, 0 To 7)
        End If
        For i = 0 To p.SnowCoveredLUList.GetUpperBound(0)
            For j = 0 To p.SnowCoveredLUList.GetUpperBound(1)
                p.SnowCoveredLUList(i, j) = SnowCoveredLUTable.Item(j, i).Value
            Next
        Next

        ' The array gets one entry per age column and always 2 rows. Cells that are Nothing keep
        ' the array's default value.
        ReDim p.SnowAgeAdjustList(0 To SnowAgeAdjustTable.ColumnCount - 1, 0 To 1)
        For i = 0 To p.SnowAgeAdjustList.GetUpperBound(0)
            For j = 0 To p.SnowAgeAdjustList.GetUpperBound(1)
                If Not IsNothing(SnowAgeAdjustTable.Item(i, j).Value) Then p.SnowAgeAdjustList(i, j) = SnowAgeAdjustTable.Item(i, j).Value
            Next
        Next

        'Options dilog
        p.StartDate = StartDateBox.Value
        p.EndDate = EndDateBox.Value
        p.HeightScale = HeightScaleBox.Text
        p.MinSnowDepth = MinSnowDepthBox.Text
        p.ConputedSurfaceRoughness = ComputedButton.Checked
        p.ConputedSurfaceAlbedo = Computed2Button.Checked
        p.OneGeoDatUsed = OneGeoDatButton.Checked

    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click

        ' Setting DialogResult closes the dialog. If the check fails, no result is set and the
        ' form stays open. Values are copied only when something differs.
        If ParametersCorrect() Then
            If FormChanged() Then
                CopyParametersTo(AppParamsInfoCopy)
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Else
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If

    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub ButtonPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrevious.Click

        'back to prev page
        If ParametersCorrect() Then
            If FormChanged() Then
                CopyParametersTo(AppParamsInfoCopy)
                ' Previous returns Cancel even when changes were copied into AppParamsInfoCopy.
                ' The earlier form is shown again either way.
                Me.DialogResult = Windows.Forms.DialogResult.Cancel  'to have the profile fup
                PrevFormCopy.Show()
            Else
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                PrevFormCopy.Show()
            End If
        End If

    End Sub

    ''' <summary>
    ''' The prompt appears only for CloseReason.UserClosing. Other close reasons close without
    ''' asking.
    ''' </summary>
    Private Sub frmSnowOptions_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        'Ensures that form is saved
        If e.CloseReason = CloseReason.UserClosing Then
            ' Yes saves only when the checks pass and something changed, and failed checks keep the
            ' form open. No closes without copying, and Cancel keeps the form open.
            Dim Answer As MsgBoxResult = MsgBox("Do you want to save your changes before closing ? ", MsgBoxStyle.YesNoCancel)
            If Answer = MsgBoxResult.Yes Then
                If ParametersCorrect() Then
                    If FormChanged() Then
                        CopyParametersTo(AppParamsInfoCopy)
                    End If
                Else
                    e.Cancel = True
                End If
            ElseIf Answer = MsgBoxResult.Cancel Then
                e.Cancel = True
            End If
        End If

    End Sub

    Private Sub ButtonTerminate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTerminate.Click

        ' Terminate runs the same check, change test and copy as OK, and returns OK.
        If ParametersCorrect() Then
            If FormChanged() Then
                CopyParametersTo(AppParamsInfoCopy)
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Else
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If

    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to KeyDown and receives KeyEventArgs. Both numeric
    ''' boxes pass their key events to the same CheckIsKeyNumericDbl routine.
    ''' </summary>
    Private Sub HeightScaleBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles HeightScaleBox.KeyDown
        CheckIsKeyNumericDbl(e)
    End Sub

    Private Sub MinSnowDepthBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MinSnowDepthBox.KeyDown
        CheckIsKeyNumericDbl(e)
    End Sub

End Class
