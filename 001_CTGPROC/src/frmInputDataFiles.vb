' Edits the list of land-use data files and their formats held in an AppParamsInfo object.
' GetParametersFrom fills the grid from that object. The OK, Previous and Next buttons, and
' closing with Yes, all run ParametersCorrect first. FormChanged then decides whether
' CopyParametersTo writes the grid back. In sequential mode Previous shows the stored
' frmGridSettings, and Next hides this form and opens a frmProcOptions modally on the same
' parameters object. Formats are stored as short codes but shown as descriptive lines:
' GetLineFromFormat converts one way and AppParamsInfo.GetFileFormat the other.
Imports System.IO

Public Class frmInputDataFiles
    Public NextFormCopy As frmProcOptions
    Public PrevFormCopy As frmGridSettings
    Public AppParamsInfoCopy As AppParamsInfo
    ''' <summary>
    ''' SequentialMode decides which button pair is visible. PrevFormCopy is set only in sequential
    ''' mode, which is also the only mode where the Previous button that uses it is shown.
    ''' </summary>
    Public Sub New(ByVal form As frmGridSettings, ByVal p As AppParamsInfo, ByVal SequentialMode As Boolean)
        InitializeComponent()
        If SequentialMode Then
            Me.ButtonPrevious.Visible = True
            Me.ButtonNext.Visible = True
            PrevFormCopy = form
        Else
            Me.ButtonOK.Visible = True
            Me.ButtonCancel.Visible = True
        End If
        AppParamsInfoCopy = p
    End Sub
    ''' <summary>
    ''' Clears the grid and adds one row per file name that is not Nothing: column 1 gets the name
    ''' and column 0 gets the display line for its format. Skipped entries mean grid row indices can
    ''' differ from array indices.
    ''' </summary>
    Public Sub GetParametersFrom(ByVal p As AppParamsInfo)
        Dim i As Integer
        Me.DataFilesTable.Rows.Clear()
        ' An empty array has upper bound -1, so no rows are added and the header index update is
        ' skipped.
        If p.LandUseFileName.GetUpperBound(0) >= 0 Then
            For i = 0 To p.LandUseFileName.GetUpperBound(0)
                If Not IsNothing(p.LandUseFileName(i)) Then
                    Dim r As Integer = Me.DataFilesTable.Rows.Add()
                    Me.DataFilesTable.Item(1, r).Value = p.LandUseFileName(i)
                    Me.DataFilesTable.Item(0, r).Value = GetLineFromFormat(p.LandUseFileFormat(i))
                End If
            Next i
            DataFilesTable.UpdateHeaderRowsIndex()
        End If
    End Sub
    ''' <summary>
    ''' Besides reporting a difference, this sets ParamsEdited on the shared parameters, so callers
    ''' should call it only when they are about to save.
    ''' </summary>
    Private Function FormChanged() As Boolean
        Dim bRes As Boolean = False
        ' The grid keeps one trailing blank row for new entries. Three stored files (upper bound
        ' 2) therefore match a grid of four rows: 4 - 2 = 2.
        If Me.DataFilesTable.Rows.Count - 2 <> AppParamsInfoCopy.LandUseFileName.GetUpperBound(0) Then
            bRes = True
        Else
            Dim i As Integer
            For i = 0 To AppParamsInfoCopy.LandUseFileName.GetUpperBound(0)
                ' Compares the display line of the stored code, not the code itself, with the grid
                ' cell. Once a difference is found, bRes stays True for the rest of the loop.
                If AppParamsInfoCopy.LandUseFileName(i) <> Me.DataFilesTable.Item(1, i).Value Or GetLineFromFormat(AppParamsInfoCopy.LandUseFileFormat(i)) <> Me.DataFilesTable.Item(0, i).Value Then
                    bRes = True
                End If
            Next i
        End If
        If bRes Then
            AppParamsInfoCopy.ParamsEdited = True
        End If
        Return bRes
    End Function
    ''' <summary>
    ''' Turning the checker off returns True at once, without removing empty rows or checking any
    ''' file.
    ''' </summary>
    Private Function ParametersCorrect() As Boolean
        Dim i As Integer
        Dim bRes As Boolean = True
        If Me.ErrorCheckerEnabled.Checked = False Then Return True
        Me.DataFilesTable.DeleteEmptyRows()
        For i = 0 To Me.DataFilesTable.Rows.Count - 1
            If Not IsNothing(Me.DataFilesTable.Item(1, i).Value) Then
                ' A file passes if it exists as typed, after GetLongPathName expansion, or as a
                ' path relative to the parameters' location check. It fails only when all three
                ' tests fail.
                If Not System.IO.File.Exists(Me.DataFilesTable.Item(1, i).Value) And Not System.IO.File.Exists(GetLongPathName(Me.DataFilesTable.Item(1, i).Value, Utils.DirectoryPathLength.WindowsXP)) And Not AppParamsInfoCopy.IsFileWithRelPathExist(Me.DataFilesTable.Item(1, i).Value, "") Then
                    ' Row numbers in messages are 1-based, so grid row 0 is reported as row 1.
                    MessageBox.Show("The land use data file in row " & i + 1 & " does not exist", AppName(), MessageBoxButtons.OK)
                    Return False
                End If
                If IsNothing(Me.DataFilesTable.Item(0, i).Value) Then
                    MessageBox.Show("Please indicate land use file format in row " & i + 1, AppName(), MessageBoxButtons.OK)
                    Return False
                End If
            Else
                ' A row with a format but no file is rejected, while a row with neither is
                ' accepted.
                If Not IsNothing(Me.DataFilesTable.Item(0, i).Value) Then
                    MessageBox.Show("The land use data file in row " & i + 1 & " is not specified", AppName(), MessageBoxButtons.OK)
                    Return False
                End If
            End If
        Next i
        Return bRes
    End Function
    Private Sub CopyParametersTo(ByVal p As AppParamsInfo)
        Dim i As Integer
        Me.DataFilesTable.DeleteEmptyRows()
        ' A last row without a format is taken to be the blank entry row and left out. For
        ' example, three files plus the blank row give RowCount 4, so the arrays are sized to
        ' upper bound 2.
        If IsNothing(Me.DataFilesTable.Item(0, Me.DataFilesTable.RowCount - 1).Value) Then
            ' ReDim without Preserve discards the previous entries; both arrays are rebuilt wholly
            ' from the grid.
            ReDim p.LandUseFileName(Me.DataFilesTable.Rows.Count - 2), p.LandUseFileFormat(Me.DataFilesTable.Rows.Count - 2)
        Else
            ReDim p.LandUseFileName(Me.DataFilesTable.Rows.Count - 1), p.LandUseFileFormat(Me.DataFilesTable.Rows.Count - 1)
        End If
        For i = 0 To p.LandUseFileName.GetUpperBound(0)
            p.LandUseFileName(i) = Me.DataFilesTable.Item(1, i).Value
            ' GetFileFormat turns the display line back into the short code, reversing
            ' GetLineFromFormat.
            p.LandUseFileFormat(i) = p.GetFileFormat(Me.DataFilesTable.Item(0, i).Value)
        Next i
    End Sub
    ''' <summary>
    ''' If the checks fail, DialogResult is not set and the dialog stays open after the message.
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
    ''' The edits are saved the same way as with OK, but the result is Cancel, and the previous form
    ''' is shown again.
    ''' </summary>
    Private Sub ButtonPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrevious.Click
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
    ''' Moving forward needs only the checks to pass; CopyParametersTo runs only when something
    ''' differs.
    ''' </summary>
    Private Sub ButtonNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNext.Click
        Dim CanGoToNextForm As Boolean = True
        If ParametersCorrect() Then
            If FormChanged() Then
                CopyParametersTo(AppParamsInfoCopy)
                CanGoToNextForm = True
            End If
            If CanGoToNextForm Then
                Me.Hide()
                ' Me is passed so that the next form's Previous button can return here.
                NextFormCopy = New frmProcOptions(Me, AppParamsInfoCopy, True)
                NextFormCopy.GetParametersFrom(AppParamsInfoCopy)
                ' ShowDialog blocks until the next form closes, so Dispose runs only after the
                ' user leaves it.
                NextFormCopy.ShowDialog(Me)
                NextFormCopy.Dispose()
            End If
        End If
    End Sub
    Private Sub frmInputDataFiles_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            ' No closes without saving. Cancel keeps the form open. On Yes, the form stays open
            ' when the checks fail.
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

    Private Sub BrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseButton.Click
        ' A format must be chosen before browsing, because it is passed to ImportFileList.
        ' No selected cell (Mono selects none when the dialog opens) counts as no format.
        If Me.DataFilesTable.SelectedCells.Count = 0 OrElse IsNothing(Me.DataFilesTable.Item(0, Me.DataFilesTable.SelectedCells(0).RowIndex).Value) Then
            MessageBox.Show("Please enter a file format first", AppName(), MessageBoxButtons.OK)
            Exit Sub
        End If
        ' When the format cell is selected, selection moves from it to the file-name cell of the same row.
        If Me.DataFilesTable.SelectedCells(0).ColumnIndex = 0 Then
            Me.DataFilesTable.Item(1, Me.DataFilesTable.SelectedCells(0).RowIndex).Selected = True
            Me.DataFilesTable.Item(0, Me.DataFilesTable.SelectedCells(0).RowIndex).Selected = False
        End If
        ' The format passed is the display line from column 0, not the short code.
        Me.DataFilesTable.ImportFileList("Land use data All (*.*)|*.*", True, "Choose one or more land use data File", AppParamsInfoCopy.WorkingDirectory, Me.DataFilesTable.Item(0, Me.DataFilesTable.SelectedCells(0).RowIndex).Value)
    End Sub

    ''' <summary>
    ''' Column index -1 is the row header. When it changes, selection moves to the file-name cell of
    ''' the row above.
    ''' </summary>
    Private Sub CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataFilesTable.CellValueChanged
        If e.RowIndex - 1 >= 0 And e.ColumnIndex = -1 Then
            Me.DataFilesTable.Item(1, e.RowIndex - 1).Selected = True
            Me.DataFilesTable.Item(0, e.RowIndex - 1).Selected = False
        End If
    End Sub
    ''' <summary>
    ''' Any code not listed, including one not yet known to this form, is shown as " Unknown type".
    ''' GetFileFormat then receives that line on saving.
    ''' </summary>
    Private Function GetLineFromFormat(ByVal Format As String) As String
        Select Case Format
            Case "CTG"
                Return "(CTG)      USGS CTG (compressed)"
            Case "GEN"
                Return "(GEN)      Generic (no USGS translation is done)"
            Case "NZGEN"
                Return "(NZGEN)    New Zealand Generic"
            Case "GLAZNA"
                Return "(GLAZNA)   USGS Global (Lambert Azimuthal) for North America"
            Case "GLAZSA"
                Return "(GLAZSA)   USGS Global (Lambert Azimuthal) for South America"
            Case "GLAZEU"
                Return "(GLAZEU)   USGS Global (Lambert Azimuthal) for Eurasia - Europe"
            Case "GLAZAS"
                Return "(GLAZAS)   USGS Global (Lambert Azimuthal) for Eurasia - Asia"
            Case "GLAZAF"
                Return "(GLAZAF)   USGS Global (Lambert Azimuthal) for Africa"
            Case "GLAZAP"
                Return "(GLAZAP)   USGS Global (Lambert Azimuthal) for Australia-Pacific"
            Case "NLCD92"
                Return "(NLCD92)   National Land Cover Dataset 1992 Flat"
            Case "NLCDTF"
                Return "(NLCDTF)   National Land Cover Dataset 1992 GeoTIFF"
            Case "NLCD01"
                Return "(NLCD01)   National Land Cover Dataset 2001 GeoTIFF"
            Case "GLC2K"
                Return "(GLC2K)    Global Land Cover 2000 GeoTIFF"
            Case "UMDGLC"
                Return "(UMDGLC)   Univ. of Maryland Global Land Cover GeoTIFF"
            Case "MODIS"
                Return "(MODIS)    Boston Univ. Modis Global Land Cover"
            Case Else
                Return " Unknown type"
        End Select
    End Function

    ''' <summary>
    ''' After a format cell is validated, its value is copied into every other row whose format is
    ''' empty, excluding the last (blank entry) row. For example, choosing a format in row 0 while
    ''' rows 1 and 2 are blank fills both.
    ''' </summary>
    Private Sub DataFilesTable_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataFilesTable.CellValidated
        If e.ColumnIndex = 0 Then
            Dim Value As String = Me.DataFilesTable.Item(e.ColumnIndex, e.RowIndex).Value
            Dim i As Integer
            For i = 0 To Me.DataFilesTable.RowCount - 2
                If IsNothing(Me.DataFilesTable.Item(e.ColumnIndex, i).Value) Then
                    Me.DataFilesTable.Item(e.ColumnIndex, i).Value = Value
                End If
            Next i
        End If
    End Sub

End Class
