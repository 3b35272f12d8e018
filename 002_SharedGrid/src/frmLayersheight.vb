''' <summary>
''' Edits the grid's ZFaces, one row per cell face; values go back only on OK.
''' </summary>
Public Class frmLayersheight
    'this program save the cell distance in vertical direction in the GridSettings class
    '----------------------------------------------------------------------------------

    Private GridCopy As GridSettings

    Public Sub New(ByVal Grid As GridSettings)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        GridCopy = Grid
        If Not IsNothing(Grid.ZFaces) AndAlso Grid.ZFaces.Length > 0 Then
            LayersHeightTable.RowCount = Grid.ZFaces.Length

            For i = 0 To LayersHeightTable.RowCount - 1
                LayersHeightTable.Item(0, i).Value = Grid.ZFaces(i)
            Next
        Else
            ' A missing or empty ZFaces array shows one blank row.
            LayersHeightTable.RowCount = 1
        End If
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        ' Only a numeric, nonzero first face is rejected; a blank first cell passes.
        If IsNumeric(LayersHeightTable.Item(0, 0).Value) AndAlso LayersHeightTable.Item(0, 0).Value <> 0.0 Then
            MessageBox.Show("Cell face height number 1 MUST be zero", Utils.AppName(), MessageBoxButtons.OK)
            Return
        End If
        If IsNothing(GridCopy.ZFaces) OrElse GridCopy.ZFaces.Length < LayersHeightTable.RowCount Then
            ReDim Preserve GridCopy.ZFaces(LayersHeightTable.RowCount - 1)
        End If
        For i = 0 To LayersHeightTable.RowCount - 1
            ' Writes into the array, which is sized above to hold every row; rows cannot be added.
            GridCopy.ZFaces(i) = LayersHeightTable.Item(0, i).Value
        Next
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

End Class
