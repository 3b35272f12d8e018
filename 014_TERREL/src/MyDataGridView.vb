'this class is derived from datagridview but has a new method 
Public Class MyDataGridView
     Inherits DataGridView

     Private LastBrowsedFolder As String = ""

     '   Create a new datagridview by extending the existing class library a new function is added deleteRow, so this can be triggered 
     '   from any class
     ' More information on extending the existing classes can be obtained from MSDN under datagridview class Members

     Function IsDuplicate(ByVal val As String, ByVal Table As DataGridView, Optional ByVal Col As Integer = 0) As Integer

         'this function is to find out the if the value present in the table

         If Not IsNothing(val) Then
             '   Find out no of rows present in the data table 

             For i As Integer = 0 To Table.Rows.Count - 1
                 ' Empty cells are skipped; the match ignores case and surrounding spaces, and
                 ' the first matching row index is returned.
                 If Not Table.Item(Col, i).Value = Nothing Then
                     If Trim(val.ToUpper) = Trim(Table.Item(Col, i).Value.ToUpper) Then
                         Return i
                     End If
                 End If
             Next
         End If
         ' -1 means no match, and is also returned when val is Nothing.
         Return -1
     End Function
     Sub DeleteRowsOfSelectedCells()

         'this function is used for deleting a table row a one or more cell from the same row is selected   to delete a row 
         ' simple right click and select delete (allows us to delete multiple rows at a time)
         Dim index As Integer = 0
         ' The loop count is fixed at the start, but index stays at 0 because a removed row's
         ' cells leave the selection. It only advances past a cell in the new row, which cannot
         ' be removed.
         For j As Integer = 0 To SelectedCells.Count - 1
             If Me.Rows(SelectedCells.Item(index).RowIndex).IsNewRow = False Then
                 Me.Rows.Remove(Rows(SelectedCells.Item(index).RowIndex))
             Else
                 index = index + 1
             End If
         Next

         ' Row indices shift after removals, so the header numbers are rewritten from 1.
         For r As Integer = 0 To Rows.Count - 1
             Me.Rows(r).HeaderCell.Value = CStr(r + 1)
         Next
     End Sub

     Sub DeleteSelectedRows()

         '   This function is to delete selected rows from the tables and recreate the rows indexes
         '   This function can be better than the previous function which delete any cells in the selected row this function
         '   simple delete the complete rows from the table 

         Dim index As Integer = 0
         ' Same scheme as above: removed rows leave SelectedRows, so entry index is always the
         ' next row to remove, and the new row is stepped over.
         For j As Integer = 0 To SelectedRows.Count - 1
             If Me.Rows(SelectedRows.Item(index).Index).IsNewRow = False Then
                 Me.Rows.Remove(Rows(SelectedRows.Item(index).Index))
             Else
                 index += 1
             End If
         Next

         For r As Integer = 0 To Rows.Count - 1
             Me.Rows(r).HeaderCell.Value = CStr(r + 1)
         Next
     End Sub

     Sub DeleteEmptyRows()

         '   This function will be used to delete the rows which have nothing in all the columns
         Dim i As Integer = 0
         ' The scan stops at the new row, so the grid must show one or Rows(i) runs past the
         ' end.
         While Rows(i).IsNewRow = False
             Dim IsRowEmpty As Boolean = True
             For j As Integer = 0 To ColumnCount - 1
                 If Not IsNothing(Me.Item(j, i).Value) AndAlso (Trim(Me.Item(j, i).Value).Length <> 0) Then
                     IsRowEmpty = False
                     Exit For
                 End If
             Next
             If IsRowEmpty Then
                 ' i is not advanced after a removal, because the next row moves up into
                 ' position i.
                 Me.Rows.Remove(Rows.Item(i))
             Else
                 i += 1
             End If
         End While
         UpdateHeaderRowsIndex()
     End Sub

     Sub ImportFileList(ByVal Filter As String, ByVal MultiSelect As Boolean, _
                        ByVal Title As String, ByVal InitDir As String)

         '   This method is for importing file from browse button
         '   Here has to options 
         '   we can do it for a file or a list of files 
         '   according to the winform the appropriate function is selected

         Dim shStationFile As New System.Windows.Forms.OpenFileDialog
         shStationFile.Filter = Filter
         shStationFile.Multiselect = MultiSelect
         shStationFile.Title = Title
         '   Check if more than one rows are selected

         If (SelectedRows.Count > 1) Or (SelectedCells.Count = 0) Then
             MsgBox("Please Select one row", MsgBoxStyle.Information)
             Exit Sub
         End If

         '   If the value is empty then  insert the file when index is
         '   But if the value is entered then enter the file at index+1 and all the other will be pushed down 
         '   skip if file already exist in table

         Dim index, row As Integer
         ' An empty selected cell takes the files in its own row. A filled cell puts them below
         ' it, and the dialog opens in the folder of column 0 of that row.
         If SelectedCells(0).Value = Nothing Then
             row = SelectedCells(0).RowIndex
             If LastBrowsedFolder = "" Then
                 shStationFile.InitialDirectory = InitDir
             Else
                 shStationFile.InitialDirectory = LastBrowsedFolder
             End If
         Else
             row = Me.SelectedCells(0).RowIndex + 1
             shStationFile.InitialDirectory = System.IO.Path.GetDirectoryName(Me.Item(0, row - 1).Value)
         End If

         If shStationFile.ShowDialog = Windows.Forms.DialogResult.OK Then
             For index = 0 To shStationFile.FileNames.Length - 1
                 If IsDuplicate(shStationFile.FileNames(index), Me, 0) = -1 Then
                     ' Every file is inserted at the same row, so the files end up in reverse
                     ' order. For example, A, B and C chosen for row 2 leave C in row 2, B in
                     ' row 3 and A in row 4.
                     Rows.Insert(row, shStationFile.FileNames(index))
                 End If
             Next
             ' After the loop, index equals the number of files, so index - 1 is the last file.
             ' The folder is remembered even when every file was a duplicate.
             LastBrowsedFolder = System.IO.Path.GetDirectoryName(shStationFile.FileNames(index - 1))
             UpdateHeaderRowsIndex()
         End If
     End Sub

     '   This overload function is mainly for cloud top sub application 
     'This form requires two columns to be filled

     Sub ImportFileList(ByVal Filter As String, ByVal MultiSelect As Boolean, _
                        ByVal Title As String, ByVal InitDir As String, ByVal FileFormat As String)

         '   This method is for importing file from browse button
         '   Here has two options 
         '   we can do it for a file or a list of files 
         '   according to the winform the appropriate function is selected

         Dim shStationFile As New System.Windows.Forms.OpenFileDialog
         shStationFile.Filter = Filter
         shStationFile.Multiselect = MultiSelect
         shStationFile.Title = Title
         '   Check if more than one rows are selected

         If (SelectedRows.Count > 1) Or (SelectedCells.Count = 0) Then
             MsgBox("Please Select one row", MsgBoxStyle.Information)
             Exit Sub
         End If

         '   If the value is empty then  insert the file when index is
         '   But if the value is entered then enter the file at index+1 and all the other will be pushed down 

         Dim index, row As Integer
         If SelectedCells(0).Value = Nothing Then
             row = SelectedCells(0).RowIndex
             If LastBrowsedFolder = "" Then
                 shStationFile.InitialDirectory = InitDir
             Else
                 shStationFile.InitialDirectory = LastBrowsedFolder
             End If

         Else
             row = Me.SelectedCells(0).RowIndex + 1
             shStationFile.InitialDirectory = System.IO.Path.GetDirectoryName(Me.Item(0, row - 1).Value)
         End If

         If shStationFile.ShowDialog = Windows.Forms.DialogResult.OK Then
             ' The grid grows by one row fewer than the number of files. For example, 3 files
             ' with row = 4 fill rows 4, 5 and 6, with the format in column 0 and the path in
             ' column 1.
             RowCount += shStationFile.FileNames.Length - 1
             For index = 0 To shStationFile.FileNames.Length - 1
                 Item(0, row + index).Value = FileFormat
                 Item(1, row + index).Value = shStationFile.FileNames(index)
             Next
             ' As in the other overload, index - 1 is the last chosen file here.
             LastBrowsedFolder = System.IO.Path.GetDirectoryName(shStationFile.FileNames(index - 1))
             UpdateHeaderRowsIndex()
         End If
     End Sub

     Sub Replace(ByVal Filter As String, ByVal MultiSelect As Boolean, _
                 ByVal Title As String)
         '   This function is used for replacing a data selected cell with another text -file 
         '   This option is applied only for one cell the only time it is called is when browse is clicked 
         '   and a single cell is selected 

         Dim shStationFile As New System.Windows.Forms.OpenFileDialog
         shStationFile.Filter = Filter
         shStationFile.Multiselect = MultiSelect
         shStationFile.Title = Title
         '   Check if more than one rows are selected

         If (SelectedCells.Count > 1) Or (SelectedCells.Count = 0) Then
             MsgBox("Please Select one row", MsgBoxStyle.Information)
             Exit Sub
         End If

         '   If the value is empty then  insert the file when index is
         '   But if the value is entered then enter the file at index+1

         Dim row As Integer
         If SelectedCells(0).Value = Nothing Then
             row = SelectedCells(0).RowIndex
         Else
             row = Me.SelectedCells(0).RowIndex + 1
             shStationFile.InitialDirectory = System.IO.Path.GetDirectoryName(Me.Item(0, row - 1).Value)
         End If

         If shStationFile.ShowDialog = Windows.Forms.DialogResult.OK Then
             ' When the selected cell is in the last row, a row is added first so the target
             ' row exists.
             If SelectedCells(0).RowIndex = RowCount - 1 Then Rows.Add()
             ' The file goes into the selected column, in the selected row when it was empty
             ' and in the row below otherwise.
             Me.Item(SelectedCells(0).ColumnIndex, row).Value = shStationFile.FileName
             UpdateHeaderRowsIndex()
         End If
     End Sub

     Sub ReplaceFileName(ByVal rowIndex As Integer)

         '   Replaces the file name (column 0) of a row with the file chosen in the dialog, which
         '   opens in the folder of the name it replaces

         Dim shStationFile As New System.Windows.Forms.OpenFileDialog
         shStationFile.InitialDirectory = System.IO.Path.GetDirectoryName(Me.Item(0, rowIndex).Value)
         If shStationFile.ShowDialog = Windows.Forms.DialogResult.OK Then
             Me.Item(0, rowIndex).Value = shStationFile.FileName
         End If
     End Sub

     Sub UpdateHeaderRowsIndex()

         '   This function is to re index the rows after modify tables 
         '   Renumbering is done if any new row is introduced or any row is deleted 

         For r As Integer = 0 To Rows.Count - 1
             Rows(r).HeaderCell.Value = CStr(r + 1)
         Next
     End Sub

     Private Sub MyKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown

         '   This is a function which is executed when a key on keyboard or a button
         '   is pressed when the mouse cursor is in the  GUI window
         '   if the key is a delete key then perform the delete operation 
         '   it can either delete the entry in a cell or delete the complete row depending on the column count 

         If CType(sender, MyDataGridView).Name <> "FileToBeScaledTable" Then
             If e.KeyCode = Keys.Delete Then
                 ' Grids with several columns drop the selected rows. A single-column grid
                 ' drops the rows of the selected cells.
                 If ColumnCount > 1 Then
                     DeleteSelectedRows()
                 Else
                     DeleteRowsOfSelectedCells()
                 End If
             End If
         End If
     End Sub

     Private Sub MyRowsAdded(ByVal sender As Object, ByVal e As DataGridViewRowsAddedEventArgs) Handles Me.RowsAdded
         '   add a new row by clicking a button which is inside the table as a button , It is by default in the end 
         '   in the cell in the left that column has incremental roll values which is named header cell this has to be incremented everytime 
         '   a new file is added 

         Me.Rows(e.RowIndex).HeaderCell.Value = CStr(e.RowIndex + 1)

     End Sub

     Private Sub MyCellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles Me.CellValidating
         '   this is function will not allow a file to be added to the list more than one
         '   this event can come if the cell can only enter data after entering the data there will be a click
         '   Here this function will return an output if the file is in the table already 

         Dim rowIndex As Integer
         Dim FileColumn As Integer
         ' Duplicates are looked up in the file name column (column 1 where a file format list
         ' comes first, else column 0), and only an edit of that column is checked.
         If TypeOf Columns(0) Is DataGridViewComboBoxColumn Then
             FileColumn = 1
         Else
             FileColumn = 0
         End If
         rowIndex = IsDuplicate(e.FormattedValue, Me, FileColumn)
         If Me.Item(e.ColumnIndex, e.RowIndex).IsInEditMode And e.ColumnIndex = FileColumn Then
             ' An empty value passes, and so does a value that only matches its own row. This
             ' lets a cell keep its existing file.
             If (Len(e.FormattedValue) <> 0) And (rowIndex <> e.RowIndex) And (rowIndex <> -1) Then
                 MsgBox("The file named " & CStr(e.FormattedValue) & " is already in the list")
                 e.Cancel = True
             End If
         End If
     End Sub
 End Class

 Public Structure StationInfo
     Dim FileName As String
     Dim Number, TimeZone, Elevation As String
 End Structure

 Public Structure DatumInfo
     Dim Continent, DATUM, Region, DATUMCode As String
 End Structure
