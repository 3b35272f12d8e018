''' <summary>
''' A dialog that edits the land-use settings held in an AppParamsInfo object: output categories,
''' the output categories treated as water, an eight-column input category table, percentage splits
''' and five numeric text fields. The caller builds it, then calls GetParametersFrom to fill the
''' grids and boxes from the object. OK, Previous, Next, Terminate and the save-on-close prompt all
''' run the same chain. ParametersCorrect validates the split table, FormChanged compares the
''' controls with the stored values and flags edits, and CopyParametersTo writes the controls back
''' only when something differs. In sequential mode, Previous shows the earlier form and Next hides
''' this one and opens the snow options form on the same parameters object.
''' </summary>
Public Class frmLandUseOptions
    ''' <summary>
    ''' Created anew on each Next click and disposed as soon as its modal dialog returns.
    ''' </summary>
    Public NextFormCopy As frmSnowOptions
    Public PrevFormCopy As frmProcOptions
    ''' <summary>
    ''' Read by FormChanged for comparison, written by CopyParametersTo, and handed on to the snow
    ''' options form by Next.
    ''' </summary>
    Public AppParamsInfoCopy As AppParamsInfo
    ''' <summary>
    ''' Only stores the arguments and picks the visible buttons; the grids stay empty until
    ''' GetParametersFrom is called.
    ''' </summary>
    Sub New(ByVal form As frmProcOptions, ByVal p As AppParamsInfo, ByVal SequentialMode As Boolean)
        InitializeComponent()

        If SequentialMode Then
            ButtonPrevious.Visible = True
            'Add the next button or the terminate button depending on the parameter setting SnowGridProcessed
            If p.SnowGridProcessed = True Then
                ButtonNext.Visible = True
            Else
                ButtonTerminate.Visible = True
            End If
            ' Left as Nothing outside sequential mode, where the Previous button is not made
            ' visible.
            PrevFormCopy = form
        Else
            ButtonOK.Visible = True
            ButtonCancel.Visible = True
        End If
        AppParamsInfoCopy = p
    End Sub
    ''' <summary>
    ''' Clears each grid and rebuilds it from the matching array, putting array element i into row
    ''' i, the same pairing FormChanged and CopyParametersTo use.
    ''' </summary>
    Public Sub GetParametersFrom(ByVal p As AppParamsInfo)
        Dim i, j As Integer

        'Output land use
        OutputLUTable.Rows.Clear()
        ' An empty array has upper bound -1, so the block is skipped and the grid stays cleared.
        If p.OutputLUList.GetUpperBound(0) >= 0 Then
            For i = 0 To p.OutputLUList.GetUpperBound(0)
                If Not IsNothing(p.OutputLUList(i)) Then
                    OutputLUTable.Rows.Insert(i)
                    OutputLUTable.Item(0, i).Value = p.OutputLUList(i)
                End If
            Next
            OutputLUTable.UpdateHeaderRowsIndex()
        End If

        'Output land use defined as water
        WaterLUTable.Rows.Clear()
        If p.WaterLUList.GetUpperBound(0) >= 0 Then
            For i = 0 To p.WaterLUList.GetUpperBound(0)
                If Not IsNothing(p.WaterLUList(i)) Then
                    WaterLUTable.Rows.Insert(i)
                    WaterLUTable.Item(0, i).Value = p.WaterLUList(i)
                End If
            Next
            WaterLUTable.UpdateHeaderRowsIndex()
        End If

        'Input land use
        InputLUTable.Rows.Clear()
        If p.InputLUList.GetUpperBound(0) >= 0 Then
            For i = 0 To p.InputLUList.GetUpperBound(0)
                ' Input rows are inserted even when every cell is Nothing, unlike the output and
                ' water lists, so row i always matches the array's first index i.
                InputLUTable.Rows.Insert(i)
                For j = 0 To p.InputLUList.GetUpperBound(1)
                    If Not IsNothing(p.InputLUList(i, j)) Then
                        InputLUTable.Item(j, i).Value = p.InputLUList(i, j)
                    End If
                Next
            Next
            InputLUTable.UpdateHeaderRowsIndex()
        End If

        'Land uses to be split
        If p.SplitLUList.GetUpperBound(0) >= 0 Then
            SplitLUTable.Rows.Clear()
            ' Resizing the columns to the input categories first makes the column loop below cover
            ' every stored percentage column that fits them. It also enables the table, which starts disabled, so
            ' the table stays disabled when no splits are stored.
            UpdateSplitListRowHeaderIDs()
            For i = 0 To p.SplitLUList.GetUpperBound(0)
                ' Inserting a row raises RowsAdded, which seeds the percentage cells with "0.0"
                ' before the stored values overwrite them.
                SplitLUTable.Rows.Insert(i)
                ' Math.Min drops stored columns that the resized table lacks; e.g. a stored upper
                ' bound of 4 with a ColumnCount of 3 copies only columns 0 to 2.
                For j = 0 To Math.Min(SplitLUTable.ColumnCount - 1, p.SplitLUList.GetUpperBound(1))
                    If Not IsNothing(p.SplitLUList(i, j)) Then
                        SplitLUTable.Item(j, i).Value = p.SplitLUList(i, j)
                    End If
                Next
            Next
            SplitLUTable.UpdateHeaderRowsIndex()
        End If

        ' The text boxes take the stored values unconverted, and FormChanged later compares their
        ' text with the same fields.
        WaterLUMinBox.Text = p.MinWaterLU
        WaterLUMaxBox.Text = p.MaxWaterLU
        LUDataNotFoundBox.Text = p.LUDataNotFoundValue
        MinFracOfCellBox.Text = p.MinFracOfCell
        MinThresholdBox.Text = p.MinThreshold
    End Sub
    ''' <summary>
    ''' Checks every grid and box against AppParamsInfoCopy. A mismatch sets the flag without ending
    ''' the checks. A size mismatch counts as a change on its own, and cells are compared only when
    ''' the sizes agree, which keeps the Item(j, i) indices in range.
    ''' </summary>
    Private Function FormChanged() As Boolean
        Dim changed As Boolean = False
        Dim i, j As Integer

        'If the array contain an additional empty row at the end, it is not taken into account
        If OutputLUTable.Rows.Count - 1 <> AppParamsInfoCopy.OutputLUList.GetUpperBound(0) Then
            changed = True
        Else
            For i = 0 To AppParamsInfoCopy.OutputLUList.GetUpperBound(0)
                If AppParamsInfoCopy.OutputLUList(i) <> OutputLUTable.Item(0, i).Value Then changed = True
            Next
        End If
        'If the array contain an additional empty row at the end, it is not taken into account
        If InputLUTable.Rows.Count - 1 <> AppParamsInfoCopy.InputLUList.GetUpperBound(0) Then
            changed = True
        Else
            For i = 0 To AppParamsInfoCopy.InputLUList.GetUpperBound(0)
                For j = 0 To AppParamsInfoCopy.InputLUList.GetUpperBound(1)
                    If AppParamsInfoCopy.InputLUList(i, j) <> InputLUTable.Item(j, i).Value Then changed = True
                Next
            Next
        End If
        'If the array contain an additional empty row at the end, it is not taken into account
        If WaterLUTable.Rows.Count - 1 <> AppParamsInfoCopy.WaterLUList.GetUpperBound(0) Then
            changed = True
        Else
            For i = 0 To AppParamsInfoCopy.WaterLUList.GetUpperBound(0)
                If AppParamsInfoCopy.WaterLUList(i) <> WaterLUTable.Item(0, i).Value Then changed = True
            Next
        End If
        'If the array contain an additional empty row at the end, it is not taken into account
        If SplitLUTable.Rows.Count - 2 <> AppParamsInfoCopy.SplitLUList.GetUpperBound(0) Or SplitLUTable.Columns.Count - 1 <> AppParamsInfoCopy.SplitLUList.GetUpperBound(1) Then
            changed = True
        Else
            For i = 0 To AppParamsInfoCopy.SplitLUList.GetUpperBound(0)
                For j = 0 To AppParamsInfoCopy.SplitLUList.GetUpperBound(1)
                    If AppParamsInfoCopy.SplitLUList(i, j) <> SplitLUTable.Item(j, i).Value Then changed = True
                Next
            Next
        End If

        If WaterLUMinBox.Text <> AppParamsInfoCopy.MinWaterLU Then changed = True
        If WaterLUMaxBox.Text <> AppParamsInfoCopy.MaxWaterLU Then changed = True
        If AppParamsInfoCopy.LUDataNotFoundValue <> LUDataNotFoundBox.Text Then changed = True
        If AppParamsInfoCopy.MinThreshold <> MinThresholdBox.Text Then changed = True
        If AppParamsInfoCopy.MinFracOfCell <> MinFracOfCellBox.Text Then changed = True

        ' The shared object is marked edited here, before any copy takes place, and nothing in
        ' this form clears the flag.
        If changed Then AppParamsInfoCopy.ParamsEdited = True
        Return changed
    End Function
    ''' <summary>
    ''' Only the split table is validated. The function name is set to True first, so reaching End
    ''' Function without an early Return means success.
    ''' </summary>
    Private Function ParametersCorrect() As Boolean
        Dim i, j As Integer
        ' Decimal keeps the sum exact: 33.4 + 33.3 + 33.3 gives exactly 100 and passes, while 33.3
        ' three times gives 99.9 and fails.
        Dim lineTotal As Decimal
        ParametersCorrect = True

        'If the user turned off the error checking, then no need to go futher
        If Not Me.ErrorCheckerEnabled.Checked Then Return True

        'Checking landuse to split
        SplitLUTable.DeleteEmptyRows()
        For i = 0 To SplitLUTable.RowCount - 1
            ' Rows with an empty category cell, such as the trailing new row, are skipped
            ' entirely.
            If Not IsNothing(SplitLUTable.Item(0, i).Value) Then
                lineTotal = 0
                ' Column 0 holds the category being split, so the percentages start at column 1.
                For j = 1 To SplitLUTable.ColumnCount - 1
                    If IsNumeric(SplitLUTable.Item(j, i).Value) Then
                        lineTotal = lineTotal + CDec(SplitLUTable.Item(j, i).Value)
                    Else
                        ' Indices are zero-based, so the first percentage of the second row is
                        ' reported as cell(1,1).
                        MessageBox.Show("Percentage value in cell(" & i & "," & j & ") must be a number", AppName, MessageBoxButtons.OK)
                        ' The first failure ends the check, and the calling button then leaves the
                        ' form open.
                        Return False
                    End If
                Next
                If lineTotal <> 100 Then
                    MessageBox.Show("Total percentage on each row must be equal to 100%", AppName, MessageBoxButtons.OK)
                    Return False
                End If
            End If
        Next

    End Function
    ''' <summary>
    ''' Resizes each array in p to the filled grid rows and copies the cells. When the last row's
    ''' first cell is empty it is left out (Count - 2); otherwise every row is kept.
    ''' </summary>
    Private Sub CopyParametersTo(ByVal p As AppParamsInfo)
        Dim i, j As Integer
        Dim OrderedValues() As Integer

        'output land use categories
        OutputLUTable.DeleteEmptyRows()
        If IsNothing(OutputLUTable.Item(0, OutputLUTable.RowCount - 1).Value) Then
            ReDim p.OutputLUList(OutputLUTable.Rows.Count - 2)
            ReDim OrderedValues(OutputLUTable.Rows.Count - 2)
        Else
            ReDim p.OutputLUList(OutputLUTable.Rows.Count - 1)
            ReDim OrderedValues(OutputLUTable.Rows.Count - 1)
        End If
        For i = 0 To p.OutputLUList.GetUpperBound(0)
            ' Sorting uses magnitudes: grid values 5, -2, 3 become 5, 2, 3 and then sort to 2, 3,
            ' 5.
            OrderedValues(i) = CInt(CStr(Math.Abs(CInt(OutputLUTable.Item(0, i).Value))))
        Next
        Array.Sort(OrderedValues)
        ' For each negative grid value, the first sorted entry with the same magnitude is negated,
        ' so 2, 3, 5 becomes -2, 3, 5, stored as strings.
        For i = 0 To OrderedValues.GetUpperBound(0)
            If CInt(OutputLUTable.Item(0, i).Value) < 0 Then
                For j = 0 To OrderedValues.GetUpperBound(0)
                    If Math.Abs(CInt(OutputLUTable.Item(0, i).Value)) = OrderedValues(j) Then
                        OrderedValues(j) = -1 * OrderedValues(j)
                        Exit For
                    End If
                Next
            End If
        Next
        For i = 0 To OrderedValues.GetUpperBound(0)
            p.OutputLUList(i) = CStr(OrderedValues(i))
        Next

        'output land use categories defined as water
        WaterLUTable.DeleteEmptyRows()
        If IsNothing(WaterLUTable.Item(0, WaterLUTable.RowCount - 1).Value) Then
            ReDim p.WaterLUList(WaterLUTable.Rows.Count - 2)
        Else
            ReDim p.WaterLUList(WaterLUTable.Rows.Count - 1)
        End If
        For i = 0 To p.WaterLUList.GetUpperBound(0)
            p.WaterLUList(i) = WaterLUTable.Item(0, i).Value
        Next
        'input land use categories
        InputLUTable.DeleteEmptyRows()
        If IsNothing(InputLUTable.Item(0, InputLUTable.RowCount - 1).Value) Then
            ' The second dimension is fixed at 0 to 7, so the copy loop reads eight grid columns
            ' whatever the grid's width.
            ReDim p.InputLUList(InputLUTable.Rows.Count - 2, 7)
        Else
            ReDim p.InputLUList(InputLUTable.Rows.Count - 1, 7)
        End If
        For i = 0 To p.InputLUList.GetUpperBound(0)
            For j = 0 To p.InputLUList.GetUpperBound(1)
                p.InputLUList(i, j) = InputLUTable.Item(j, i).Value
            Next
        Next
        'Splitting load use
        SplitLUTable.DeleteEmptyRows()
        If IsNothing(SplitLUTable.Item(0, SplitLUTable.RowCount - 1).Value) Then
            ' The array takes the table's current width: column 0 for the category plus one column
            ' per percentage.
            ReDim p.SplitLUList(SplitLUTable.Rows.Count - 2, SplitLUTable.ColumnCount - 1)
        Else
            ReDim p.SplitLUList(SplitLUTable.Rows.Count - 1, SplitLUTable.ColumnCount - 1)
        End If
        For i = 0 To p.SplitLUList.GetUpperBound(0)
            For j = 0 To p.SplitLUList.GetUpperBound(1)
                ' A row whose category cell is empty keeps Nothing in every element of its array
                ' row.
                If Not IsNothing(SplitLUTable.Item(0, i).Value) Then
                    p.SplitLUList(i, j) = SplitLUTable.Item(j, i).Value
                End If
            Next
        Next

        p.MinWaterLU = WaterLUMinBox.Text
        p.MaxWaterLU = WaterLUMaxBox.Text
        p.LUDataNotFoundValue = LUDataNotFoundBox.Text
        p.MinFracOfCell = MinFracOfCellBox.Text
        p.MinThreshold = MinThresholdBox.Text
    End Sub
    ''' <summary>
    ''' Both branches close with OK, and the copy happens only when FormChanged finds a difference.
    ''' Failed validation leaves DialogResult unset, so the form stays open.
    ''' </summary>
    Private Sub ButtonOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        If ParametersCorrect() = True Then
            If FormChanged() = True Then
                CopyParametersTo(AppParamsInfoCopy)
                DialogResult = Windows.Forms.DialogResult.OK
            Else
                DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub
    Private Sub ButtonCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    ''' <summary>
    ''' Applies the same validation and conditional copy as OK, then returns to the earlier form in
    ''' the sequence.
    ''' </summary>
    Private Sub ButtonPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPrevious.Click
        If ParametersCorrect() = True Then
            If FormChanged() = True Then
                CopyParametersTo(AppParamsInfoCopy)
                DialogResult = Windows.Forms.DialogResult.Cancel
                PrevFormCopy.Show()
            Else
                DialogResult = Windows.Forms.DialogResult.Cancel
                PrevFormCopy.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Hides this form and opens the snow options form modally, with this form as its previous
    ''' form. Control returns here only after that form closes, and this form then stays hidden.
    ''' </summary>
    Private Sub ButtonNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonNext.Click
        Dim ValidForm As Boolean = True
        If ParametersCorrect() = True Then
            If FormChanged() = True Then
                CopyParametersTo(AppParamsInfoCopy)
                ValidForm = True
            End If
            If ValidForm Then
                Me.Hide()
                NextFormCopy = New frmSnowOptions(Me, AppParamsInfoCopy, True)
                NextFormCopy.GetParametersFrom(AppParamsInfoCopy)
                NextFormCopy.ShowDialog(Me)
                NextFormCopy.Dispose()
            End If
        End If
    End Sub
    Private Sub frmLandUseOptions_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only closes started by the user are prompted. On Yes, changes are saved only if
        ' validation passes, and failed validation keeps the form open, as Cancel does.
        If e.CloseReason = CloseReason.UserClosing Then
            Dim result As MsgBoxResult = MsgBox("Do you want to save your changes before closing ? ", vbYesNoCancel)
            ' Choosing No matches neither branch, so the form closes without copying any edits.
            If result = vbYes Then
                If ParametersCorrect() = True Then
                    If FormChanged() = True Then
                        CopyParametersTo(AppParamsInfoCopy)
                    End If
                Else
                    e.Cancel = True
                End If
            ElseIf result = vbCancel Then
                e.Cancel = True
            End If
        End If
    End Sub
    Private Sub UpdateSplitLUButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateSplitLUButton.Click
        UpdateSplitListRowHeaderIDs()
    End Sub
    ''' <summary>
    ''' Gives the split table one column per input grid row. Column 0 holds the category, and
    ''' percentage column i + 1 is labelled from input row i. For example, input IDs 11 and 21 plus
    ''' an empty new row give three columns: "ID=11 (%)" and "ID=21 (%)" after column 0.
    ''' </summary>
    Private Sub UpdateSplitListRowHeaderIDs()
        Dim i, j As Integer
        Dim previousColumnCount As Integer = SplitLUTable.ColumnCount

        SplitLUTable.ColumnCount = InputLUTable.RowCount
        SplitLUTable.Enabled = True

        'Update columns Header names if necessary
        For i = 0 To InputLUTable.RowCount - 1
            If Not IsNothing(InputLUTable.Item(0, i).Value) Then
                SplitLUTable.Columns.Item(i + 1).HeaderText = "ID=" & InputLUTable.Item(0, i).Value & " (%)"
                ' Every labelled column copies the width of column 1.
                SplitLUTable.Columns.Item(i + 1).Width = SplitLUTable.Columns.Item(1).Width
            End If
        Next
        ' Only the newly added columns are seeded with "0.0" in existing rows, so percentages
        ' already entered keep their values. Shrinking the table drops the trailing columns.
        If SplitLUTable.ColumnCount > previousColumnCount Then
            For i = 0 To SplitLUTable.RowCount - 1
                For j = previousColumnCount To SplitLUTable.ColumnCount - 1
                    SplitLUTable.Item(j, i).Value = "0.0"
                Next
            Next
        End If
        SplitLUTable.UpdateHeaderRowsIndex()
    End Sub
    ''' <summary>
    ''' Seeds every percentage cell of a new row with "0.0", so ParametersCorrect finds numbers
    ''' instead of empty cells, and leaves column 0 for the category.
    ''' </summary>
    Private Sub SplitLUTable_RowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles SplitLUTable.RowsAdded
        Dim j As Integer
        For j = 1 To SplitLUTable.ColumnCount - 1
            SplitLUTable.Item(j, e.RowIndex).Value = "0.0"
        Next
    End Sub

    ''' <summary>
    ''' Behaves like OK: both outcomes close with OK after validation, copying first only when
    ''' something changed.
    ''' </summary>
    Private Sub ButtonTerminate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTerminate.Click
        If ParametersCorrect() = True Then
            If FormChanged() = True Then
                CopyParametersTo(AppParamsInfoCopy)
                DialogResult = Windows.Forms.DialogResult.OK
            Else
                DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub
    ''' <summary>
    ''' Each key handler forwards its KeyDown event to a shared check. The two threshold boxes use
    ''' CheckIsKeyNumericDbl, and the no-data and water range boxes use CheckIsKeyNumericInt.
    ''' </summary>
    Private Sub MinFracOfCellBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MinFracOfCellBox.KeyDown
        CheckIsKeyNumericDbl(e)
    End Sub
    Private Sub LUDataNotFoundBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LUDataNotFoundBox.KeyDown
        CheckIsKeyNumericInt(e)
    End Sub
    Private Sub MinThresholdBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MinThresholdBox.KeyDown
        CheckIsKeyNumericDbl(e)
    End Sub
    Private Sub WaterLUMinBox_keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles WaterLUMinBox.KeyDown
        CheckIsKeyNumericInt(e)
    End Sub
    Private Sub WaterLUMaxBox_keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles WaterLUMaxBox.KeyDown
        CheckIsKeyNumericInt(e)
    End Sub

End Class
