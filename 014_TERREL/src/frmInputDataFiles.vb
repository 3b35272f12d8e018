' Edits the list of terrain data files and their formats held in an AppParamsInfo. The grid shows
' a format display line in column 0 and a file name in column 1, and the grid's trailing new-entry
' row is left out of most counts. GetParametersFrom fills the grid from the parameters. Each exit
' path runs ParametersCorrect, then FormChanged, and calls CopyParametersTo only when something
' differs. In sequential mode the form is a step between frmGridSettings and frmProcOptions;
' otherwise it acts as an OK/Cancel dialog.
Imports System.IO

Public Class frmInputDataFiles
    Public NextFormCopy As frmProcOptions
    Public PrevFormCopy As frmGridSettings
    Public AppParamsInfoCopy As AppParamsInfo
    ''' <summary>
    ''' SequentialMode chooses which button pair is visible, and only that mode stores the previous
    ''' form, which ButtonPrevious_Click shows again.
    ''' </summary>
    Public Sub New(ByVal form As frmGridSettings, ByVal p As AppParamsInfo, ByVal SequentialMode As Boolean)
        MyBase.New()
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.
        If SequentialMode = True Then
            ButtonPrevious.Visible = True
            ButtonNext.Visible = True
            PrevFormCopy = form
        Else
            ButtonOK.Visible = True
            ButtonCancel.Visible = True
        End If
        AppParamsInfoCopy = p
        ' A fixed-width font lines up the padded format lines from GetLineFromFormat in column 0.
        DataFilesTable.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0)
    End Sub
    Public Sub GetParametersFrom(ByVal p As AppParamsInfo)
        DataFilesTable.Rows.Clear()
        ' An empty array has upper bound -1, so no rows are added.
        If p.TerrainFileName.GetUpperBound(0) >= 0 Then
            For I As Integer = 0 To p.TerrainFileName.GetUpperBound(0)
                If Not (IsNothing(p.TerrainFileName(I))) Then
                    Dim R As Integer = DataFilesTable.Rows.Count - 1
                    DataFilesTable.Rows.Insert(R)
                    DataFilesTable.Item(1, R).Value = p.TerrainFileName(I)
                    DataFilesTable.Item(0, R).Value = GetLineFromFormat(p.TerrainFileFormat(I))
                End If
            Next
        End If
    End Sub
    Private Function FormChanged() As Boolean
        Dim I As Integer
        Dim Changed As Boolean = False
        ' Rows.Count - 2 is the index of the last data row once the new-entry row is excluded. For
        ' example, three names (upper bound 2) against three filled rows plus the new row give 4 -
        ' 2 = 2, so the per-row comparison runs. Rows are compared by position, so reordering
        ' counts as a change.
        If DataFilesTable.Rows.Count - 2 <> AppParamsInfoCopy.TerrainFileName.GetUpperBound(0) Then
            Changed = True
        Else
            For I = 0 To AppParamsInfoCopy.TerrainFileName.GetUpperBound(0)
                If AppParamsInfoCopy.TerrainFileName(I) <> DataFilesTable.Item(1, I).Value _
                    Or GetLineFromFormat(AppParamsInfoCopy.TerrainFileFormat(I)) <> DataFilesTable.Item(0, I).Value Then
                    Changed = True
                End If
            Next
        End If
        ' ParamsEdited is only ever set here, never cleared.
        If Changed = True Then
            AppParamsInfoCopy.ParamsEdited = True
        End If
        Return Changed
    End Function
    ''' <summary>
    ''' When ErrorCheckerEnabled is unchecked, this returns True without looking at the grid. The
    ''' loop also visits the new-entry row, whose empty cells pass. The first failing row shows a
    ''' message with its 1-based row number and returns False.
    ''' </summary>
    Private Function ParametersCorrect() As Boolean
        Dim ParamsOK As Boolean = False
        Dim RowIndex As Integer
        ParamsOK = True
        If ErrorCheckerEnabled.Checked = True Then
            For RowIndex = 0 To DataFilesTable.Rows.Count - 1
                If Not IsNothing(DataFilesTable.Item(1, RowIndex).Value) Then
                    ' A name passes if any of three lookups finds it: the path as entered, the
                    ' path after Utils.GetLongPathName, or the path resolved relatively by
                    ' IsFileWithRelPathExist.
                    If Not File.Exists(DataFilesTable.Item(1, RowIndex).Value) And Not File.Exists(Utils.GetLongPathName(DataFilesTable.Item(1, RowIndex).Value, Utils.DirectoryPathLength.WindowsXP)) And Not AppParamsInfoCopy.IsFileWithRelPathExist(DataFilesTable.Item(1, RowIndex).Value, "") Then
                        MessageBox.Show("The terrain data file in row " & RowIndex + 1 & " does not exist", Utils.AppName(), MessageBoxButtons.OK)
                        Return False
                    End If
                    If IsNothing(DataFilesTable.Item(0, RowIndex).Value) Then
                        MessageBox.Show("Please indicate terrain file format in row " & RowIndex + 1, Utils.AppName(), MessageBoxButtons.OK)
                        Return False
                    End If
                Else
                    ' A row that has a format but no file name is rejected.
                    If Not IsNothing(DataFilesTable.Item(0, RowIndex).Value) Then
                        MessageBox.Show("The terrain  file format in row " & RowIndex + 1 & " is not specified", Utils.AppName(), MessageBoxButtons.OK)
                        Return False
                    End If
                End If
            Next
        End If
        Return ParamsOK
    End Function
    ''' <summary>
    ''' The last row's format decides whether that row is copied. If it is empty, the arrays hold
    ''' Rows.Count - 1 entries; otherwise the last row is included as well. For example, three data
    ''' rows plus an empty new row give indices 0 to 2. Format display lines are turned back into
    ''' formats through p.GetFileFormat.
    ''' </summary>
    Private Sub CopyParametersTo(ByVal p As AppParamsInfo)
        If IsNothing(DataFilesTable.Item(0, DataFilesTable.RowCount - 1).Value) Then
            ReDim p.TerrainFileName(0 To DataFilesTable.Rows.Count - 2)
            ReDim p.TerrainFileFormat(0 To DataFilesTable.Rows.Count - 2)
        Else
            ReDim p.TerrainFileName(0 To DataFilesTable.Rows.Count - 1)
            ReDim p.TerrainFileFormat(0 To DataFilesTable.Rows.Count - 1)
        End If
        For I As Integer = 0 To p.TerrainFileName.GetUpperBound(0)
            p.TerrainFileName(I) = DataFilesTable.Item(1, I).Value
            p.TerrainFileFormat(I) = p.GetFileFormat(DataFilesTable.Item(0, I).Value)
        Next
    End Sub
    ''' <summary>
    ''' If validation fails, DialogResult stays unset and the dialog stays open. Both branches
    ''' return OK; the change check only decides whether the copy happens.
    ''' </summary>
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        If ParametersCorrect() = True Then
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
    ''' <summary>
    ''' Edits are written into the shared AppParamsInfoCopy before the previous step is shown again,
    ''' so that step sees them.
    ''' </summary>
    Private Sub ButtonPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrevious.Click
        If ParametersCorrect() = True Then
            If FormChanged() Then
                CopyParametersTo(AppParamsInfoCopy)
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                PrevFormCopy.Show()
            Else
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                PrevFormCopy.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' This form is hidden while the next step runs modally on the same AppParamsInfoCopy, with Me
    ''' passed as its previous form. The next form is disposed once it closes.
    ''' </summary>
    Private Sub ButtonNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNext.Click
        Dim CloseCancel As Boolean = True
        If ParametersCorrect() = True Then
            If FormChanged() Then
                CopyParametersTo(AppParamsInfoCopy)
                CloseCancel = True
            End If
            If CloseCancel = True Then
                Me.Hide()
                NextFormCopy = New frmProcOptions(Me, AppParamsInfoCopy, True)
                NextFormCopy.GetParametersFrom(AppParamsInfoCopy)
                NextFormCopy.ShowDialog(Me)
                NextFormCopy.Dispose()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only closes started by the user prompt. Yes validates and copies as OK does, No closes
    ''' without copying, and Cancel keeps the form open.
    ''' </summary>
    Private Sub frmInputDataFiles_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            Select Case MsgBox("Do you want to save your changes before closing ? ", MsgBoxStyle.YesNoCancel)
                Case MsgBoxResult.Yes
                    ' If validation fails, nothing is copied and the form stays open.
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
    Private Sub BrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseButton.Click
        ' No selected cell (Mono selects none when the dialog opens) counts as no format.
        If DataFilesTable.SelectedCells.Count = 0 OrElse IsNothing(DataFilesTable.Item(0, DataFilesTable.SelectedCells(0).RowIndex).Value) Then
            MessageBox.Show("Please enter a file format first", Utils.AppName(), MessageBoxButtons.OK)
            Exit Sub
        End If
        ' The import targets the file name column, so the selection is moved off the format column
        ' first (both cells are in the same row).
        If DataFilesTable.SelectedCells(0).ColumnIndex = 0 Then
            DataFilesTable.Item(1, DataFilesTable.SelectedCells(0).RowIndex).Selected = True
            DataFilesTable.Item(0, DataFilesTable.SelectedCells(0).RowIndex).Selected = False
        End If
        ' ImportFileList is given the filter, True, the title, the working directory and the
        ' format taken from the selected row.
        DataFilesTable.ImportFileList("Terrain data All (*.*)|*.*", True, "Choose one or more Terrain data File", AppParamsInfoCopy.WorkingDirectory, DataFilesTable.Item(0, DataFilesTable.SelectedCells(0).RowIndex).Value)
    End Sub
    ''' <summary>
    ''' This acts only for the row header column (index -1) and a row above the first. It moves the
    ''' selection to the file name cell of the row above and clears the format cell there.
    ''' </summary>
    Private Sub CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataFilesTable.CellValueChanged
        If e.RowIndex - 1 >= 0 And e.ColumnIndex = -1 Then
            DataFilesTable.Item(1, e.RowIndex - 1).Selected = True
            DataFilesTable.Item(0, e.RowIndex - 1).Selected = False
        End If
    End Sub
    ''' <summary>
    ''' Maps a format code to the column 0 text: the code in parentheses, padded to a fixed width,
    ''' then a description. For example, "SRTM3" gives "(SRTM3)   3-sec SRTM (~90m)". Any other code
    ''' gives " Unknown type".
    ''' </summary>
    Private Function GetLineFromFormat(ByVal Format As String) As String
        Select Case Format
            Case "USGS90"
                Return "(USGS90)  USGS 1-deg DEM (~90m)"
            Case "USGS30"
                Return "(USGS30)  USGS 7.5-min DEM (typically 30m)"
            Case "ARM3"
                Return "(ARM3)    ARM3 terrain data (~900m)"
            Case "3CD"
                Return "(3CD)     3CD (binary) 1-deg DEM (~90m)"
            Case "DMDF"
                Return "(DMDF)    Canadian DMDF (~100m)"
            Case "CDED"
                Return "(CDED)    Canadian DEM (3 and 0.75 arcsec)"
            Case "SRTM1"
                Return "(SRTM1)   1-sec SRTM (~30m)"
            Case "SRTM3"
                Return "(SRTM3)   3-sec SRTM (~90m)"
            Case "GTOPO30"
                Return "(GTOPO30) GTOPO30 30-sec data (~900m)"
            Case "USGSLA"
                Return "(USGSLA)  USGS Lambert Azimuthal data (~1km)"
            Case "NZGEN"
                Return "(NZGEN)   New Zealand Generic data"
            Case "GEN"
                Return "(GEN)     Generic data"
            Case "GEOTIFF"
                Return "(GEOTIFF) GEOTIFF data"
            Case Else
                Return " Unknown type"
        End Select
    End Function
    ''' <summary>
    ''' After a format cell is validated, its value is written into every empty format cell except
    ''' the new-entry row, since the loop stops at RowCount - 2. For example, with three rows and
    ''' only row 1 given a format, rows 0 and 2 receive that format. A cell left empty passes
    ''' Nothing, so nothing changes.
    ''' </summary>
    Private Sub DataFilesTable_CellValidated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataFilesTable.CellValidated
        'Copy automatically a format file to empty cells
        If e.ColumnIndex = 0 Then
            Dim TextToEnter As String = DataFilesTable.Item(e.ColumnIndex, e.RowIndex).Value
            For I As Integer = 0 To DataFilesTable.RowCount - 2
                If IsNothing(DataFilesTable.Item(e.ColumnIndex, I).Value) Then
                    DataFilesTable.Item(e.ColumnIndex, I).Value = TextToEnter
                End If
            Next
        End If
    End Sub
End Class
