' Extends the grid control to hold a list of file paths, one per row in column 0, with helpers
' that add, replace and delete rows through file dialogs and key presses. Column 0 is the key:
' IsDuplicate searches it, and both the dialog import and cell validation use it to keep each path
' once, compared without case or surrounding blanks. After a change to the rows, the row headers
' are renumbered from 1, either by the deletion methods or by UpdateHeaderRowsIndex, while the
' RowsAdded handler numbers new rows.
Imports System.Windows.Forms
Imports System.IO
Imports System.Environment

Public Class MyDataGridView
    Inherits DataGridView

    'Function To know if a file is already present in a list
    Public Function IsDuplicate(ByVal val As String, ByVal Table As DataGridView) As Integer
        Dim i As Integer
        ' Returns the index of the first row whose column 0 equals val after trimming and
        ' upper-casing both, or -1 when val is Nothing or nothing matches; rows with no value are
        ' skipped.
        If Not IsNothing(val) Then
            For i = 0 To Table.Rows.Count - 1
                If Table(0, i).Value <> Nothing AndAlso _
                Trim(val.ToUpper) = Trim((Table(0, i).Value.ToUpper)) Then
                    Return i
                End If
            Next
        End If
        Return -1
    End Function

    Public Sub DeleteRowsOfSelectedCells()
        Dim i, j As Integer
        j = 0
        ' The loop runs once per cell selected at the start. Each removal drops that cell from
        ' SelectedCells, so index j keeps pointing at the next pending cell and only moves past a
        ' cell on the new row, which can't be removed.
        For i = 0 To SelectedCells.Count - 1
            If Not Me.Rows(SelectedCells(j).RowIndex).IsNewRow Then
                Me.Rows.Remove(Me.Rows(SelectedCells(j).RowIndex))
            Else
                j = j + 1
            End If
        Next

        ' update the index of Rows
        For j = 0 To Me.Rows.Count - 1
            Me.Rows(j).HeaderCell.Value = CStr(j + 1)
        Next

    End Sub

    Public Sub DeleteSelectedRows()

        Dim i, j As Integer
        j = 0
        ' Same scheme as DeleteRowsOfSelectedCells, applied to whole selected rows.
        For i = 0 To SelectedRows.Count - 1
            If Not Me.Rows(SelectedRows.Item(j).Index).IsNewRow Then
                Me.Rows.Remove(Me.Rows(SelectedRows.Item(j).Index))
            Else
                j = j + 1
            End If
        Next

        ' update the index of Rows
        For j = 0 To Me.Rows.Count - 1
            Me.Rows(j).HeaderCell.Value = CStr(j + 1)
        Next

    End Sub

    Public Sub DeleteEmptyRows()
        Dim i, j As Integer
        Dim flagEmptyRow As Boolean
        ' Walks rows until the new row, so it relies on the grid showing a new row at its end; a
        ' row counts as empty when every cell is Nothing or blank after trimming.
        i = 0
        ' the last is a new row and it can not be deleted
        While Not Rows(i).IsNewRow
            ' assumes the row is empty
            flagEmptyRow = True
            For j = 0 To ColumnCount - 1
                ' if any row element is not empty, set the flagEmptyRow to false and exit the for loop
                If Not IsNothing(Me.Item(j, i).Value) AndAlso Trim(Me.Item(j, i).Value).Length <> 0 Then
                    flagEmptyRow = False
                    Exit For
                End If
            Next

            If flagEmptyRow Then
                Rows.Remove(Rows(i))
            Else
                ' only if the row was not deleted, increment the counter i
                ' if the row is deleted, because all the rows move up, all the data of the following
                ' rows moves up, therefore the variable i must stay the same 
                i = i + 1
            End If

        End While

        UpdateHeaderRowsIndex()

    End Sub

    Public Sub ImportFileList(ByVal Filter As String, ByVal MultiSelect As Boolean, ByVal Title As String, ByVal InitDir As String)

        Dim OpenFile As New OpenFileDialog
        OpenFile.Filter = Filter
        OpenFile.Multiselect = MultiSelect
        OpenFile.Title = Title
        ' Needs at most one selected row and at least one selected cell; only the first selected
        ' cell picks the insertion point.
        If SelectedRows.Count > 1 Or SelectedCells.Count = 0 Then
            MsgBox("Please Select one row", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim i, j As Integer
        ' An empty cell is filled in place, with the dialog opened at InitDir; otherwise files go
        ' below that row and the dialog opens in the folder of the path in its column 0.
        If SelectedCells(0).Value = Nothing Then
            ' the selected cell is empty
            i = SelectedCells(0).RowIndex
            OpenFile.InitialDirectory = InitDir
        Else
            i = SelectedCells(0).RowIndex + 1
            OpenFile.InitialDirectory = Path.GetDirectoryName(Me.Item(0, i - 1).Value)
        End If


        If OpenFile.ShowDialog = DialogResult.OK Then
            For j = 0 To OpenFile.FileNames.Length - 1
                If IsDuplicate(OpenFile.FileNames(j), Me) = -1 Then
                    ' Every file goes to the same index i, so later picks push earlier ones down:
                    ' with row 2 selected and filled, i is 3, and choosing A then B leaves B at 3
                    ' and A at 4. Paths already listed are skipped.
                    Me.Rows.Insert(i, OpenFile.FileNames(j))
                End If
            Next

            UpdateHeaderRowsIndex()
        End If

    End Sub

    Public Sub Replace(ByVal Filter As String, ByVal MultiSelect As Boolean, ByVal Title As String)
        Dim OpenFile As New OpenFileDialog
        OpenFile.Filter = Filter
        OpenFile.Multiselect = MultiSelect
        OpenFile.Title = Title

        ' Exactly one selected cell is required.
        If SelectedCells.Count > 1 Or SelectedCells.Count = 0 Then
            MsgBox("Please Select one row", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim i As Integer
        ' As in ImportFileList, a filled cell sends the new path to the row below it, in the same
        ' column.
        If (SelectedCells(0).Value = Nothing) Then
            i = SelectedCells(0).RowIndex
        Else
            i = SelectedCells(0).RowIndex + 1
            OpenFile.InitialDirectory = Path.GetDirectoryName(Me.Item(0, i - 1).Value)
        End If

        If OpenFile.ShowDialog = DialogResult.OK Then
            ' When the selected row is the last one, a row is added first so that index i, which
            ' may be one past it, exists.
            If SelectedCells(0).RowIndex = Me.RowCount - 1 Then
                Rows.Add()
            End If
            Me.Item(SelectedCells(0).ColumnIndex, i).Value = OpenFile.FileName
            UpdateHeaderRowsIndex()
        End If

    End Sub

    Public Sub UpdateHeaderRowsIndex()
        Dim i As Integer
        For i = 0 To Rows.Count - 1
            Rows(i).HeaderCell.Value = CStr(i + 1)
        Next
    End Sub

    Private Sub MyKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Delete does nothing in the grid with this name.
        If CType(sender, MyDataGridView).Name = "FileToBeScaledTable" Then
            Return
        End If


        If e.KeyCode = Keys.Delete Then
            ' Multi-column grids delete whole selected rows; a single-column grid deletes the rows
            ' holding the selected cells.
            If Me.ColumnCount > 1 Then
                DeleteSelectedRows()
            Else
                DeleteRowsOfSelectedCells()
            End If
        End If

    End Sub

    Private Sub MyRowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles Me.RowsAdded
        ' Only the row at e.RowIndex gets a number, 1-based.
        Rows(e.RowIndex).HeaderCell.Value = CStr(e.RowIndex + 1)
    End Sub

    Private Sub MyCellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles Me.CellValidating
        Dim IndexDuplicateFile As Integer = IsDuplicate(e.FormattedValue, Me)
        ' Only edits are checked: a non-empty value matching column 0 of another row is refused,
        ' while a match on the edited row itself passes. Typing row 1's path into row 3 gives
        ' index 1, neither 3 nor -1, so the edit is cancelled.
        If Me.Item(e.ColumnIndex, e.RowIndex).IsInEditMode Then
            If Not Len(e.FormattedValue) = 0 And Not IndexDuplicateFile = e.RowIndex And Not IndexDuplicateFile = -1 Then
                MsgBox("The file named " + CStr(e.FormattedValue) + " is already in the list")
                e.Cancel = True
            End If
        End If
    End Sub

End Class
