''' <summary>
''' Output file options: what the list file prints (Input Group 2), the plot files (Input Group 3)
''' and the 3-D layers of both. Opened alone from Input > Output File Options (OK, Cancel) or as
''' the step after frmPRTMETProc in sequential mode (Previous, Done).
''' </summary>
Public Class frmPRTMETOutputInfo
    ''' <summary>
    ''' The processing options form that ButtonPrevious_Click shows again. It is stored in both
    ''' modes, but only the sequential-mode Previous button uses it.
    ''' </summary>
    Private PrevFormCopy As frmPRTMETProc
    ''' <summary>
    ''' The settings that FormChanged compares the controls against, and that OK, Done and Previous
    ''' write the edits back into.
    ''' </summary>
    Public PrtmetParamCopy As PrtmetInfo

    Public Sub New(ByVal PrevForm As frmPRTMETProc, ByVal p As PrtmetInfo, ByVal SequentialMode As Boolean)
        InitializeComponent()

        ' Previous/Done sit at the same positions as OK/Cancel, so only one pair is shown.
        If SequentialMode Then
            ButtonDone.Visible = True
            ButtonPrevious.Visible = True
        Else
            ButtonCancel.Visible = True
            ButtonOK.Visible = True
        End If

        PrevFormCopy = PrevForm
        PrtmetParamCopy = p

    End Sub

    ''' <summary>
    ''' Fills each control from p. FormChanged compares the controls with PrtmetParamCopy using the
    ''' same offsets as here (format index = FormatLF + 1, compat index = value - 1), so the two
    ''' methods must change together.
    ''' </summary>
    Public Sub GetParametersFrom(ByVal p As PrtmetInfo)
        Dim i As Integer

        HeaderVarBox.Checked = p.HeaderVar.LF
        ControlFileImageBox.Checked = p.ControlFileImage.LF
        SurfaceBox.Checked = p.Surface.LF
        UpperAirBox.Checked = p.UpperAir.LF
        PrecipitationBox.Checked = p.Precipitation.LF
        NearestSurfStationBox.Checked = p.NearestSurfStation.LF
        File3DDatBox.Checked = p.File3DDat.LF
        ' Each format box takes not printed, exponential or decimal, that is TFormatLF Undef, Exp and
        ' Dec at indexes 0 to 2.
        Dim Boxes() As ComboBox = {LeafAreaIndexBox, LandUseBox, TerrainBox, RoughnessBox, PGStabilityBox, UStarBox, MoninObukhovBox, WStarBox, MixingHeightBox, PrecipRateBox}
        Dim Formats() As TOutputOption = {p.LeafAreaIndex, p.LandUse, p.Terrain, p.Roughness, p.PGStability, p.UStar, p.MoninObukhov, p.WStar, p.MixingHeight, p.PrecipRate}
        For i = 0 To Boxes.Length - 1
            ' Example: a Dec format (FormatLF 1) selects index 2, and CopyFormat turns index 2
            ' back into 1.
            Boxes(i).SelectedIndex = Formats(i).FormatLF + 1
        Next i
        WindSpeedDirOrUVBox.SelectedIndex = p.WindSpeedDirOrUV

        ' CompatPlotIndex holds a 1-based number as text, so "1" selects the first item.
        ' CopyParametersTo adds the 1 back.
        CompatPlotBox.SelectedIndex = CInt(p.CompatPlotIndex) - 1
        AllTextBox.Checked = p.IsOutputFormatAllText
        PlotPrecipRateBox.Checked = p.PrecipRate.PF
        PlotMixingHeightBox.Checked = p.MixingHeight.PF
        PlotPGStabilityBox.Checked = p.PGStability.PF
        ' A negative stored format shows as the first item, so accepting the form with a change
        ' writes 0 in its place.
        PlotWindFormatBox.SelectedIndex = Math.Max(CInt(p.AllLayersWindFormatPF), 0)
        SteppingIntervalBox.Value = CInt(p.SteppingIntervalIndex)
        SnapShotsBox.Value = p.NumberOfSnapShots

        ' Row i is slot i of SelectedLayers: the list file takes the first N3D rows and the plot
        ' files the rows ticked in the plot columns.
        ListLayersBox.Maximum = Math.Max(p.NumberOfLayers, p.NumberOfLayersSelectedListFile)
        PlotLayersBox.Maximum = Math.Max(p.NumberOfLayers, p.NumberOfLayersSelectedPlotFile)
        ' Each Value change raises LayersBox_ValueChanged, which sizes LayersTable to the larger
        ' of the two counts. The loop below fills those rows. For example, 3 list layers and 5
        ' plot layers give 5 rows.
        ListLayersBox.Value = p.NumberOfLayersSelectedListFile
        PlotLayersBox.Value = p.NumberOfLayersSelectedPlotFile
        ListWindFormatBox.SelectedIndex = Math.Max(CInt(p.AllLayersWindFormatLF), 0)
        For i = 0 To LayersTable.RowCount - 1
            ' Each row reads slot i, so SelectedLayers needs at least as many slots as the table
            ' has rows.
            LayersTable(0, i).Value = p.SelectedLayers(i).LayerIndex
            ' Columns 1 and 4 hold only a tick. The format itself is the single per-file choice in
            ' ListWindFormatBox or PlotWindFormatBox.
            LayersTable(1, i).Value = p.SelectedLayers(i).HorizontalWind.FormatLF <> TFormatLF.Undef
            LayersTable(2, i).Value = p.SelectedLayers(i).VerticalWind.LF
            LayersTable(3, i).Value = p.SelectedLayers(i).Temperature.LF
            LayersTable(4, i).Value = p.SelectedLayers(i).HorizontalWind.FormatPF <> TFormatPF.Undef
            LayersTable(5, i).Value = p.SelectedLayers(i).Temperature.PF
        Next i
    End Sub

    ''' <summary>
    ''' Writes the controls into p, reversing each mapping made in GetParametersFrom.
    ''' </summary>
    Private Sub CopyParametersTo(ByVal p As PrtmetInfo)
        Dim i As Integer

        p.HeaderVar.LF = HeaderVarBox.Checked
        p.ControlFileImage.LF = ControlFileImageBox.Checked
        p.Surface.LF = SurfaceBox.Checked
        p.UpperAir.LF = UpperAirBox.Checked
        p.Precipitation.LF = PrecipitationBox.Checked
        p.NearestSurfStation.LF = NearestSurfStationBox.Checked
        p.File3DDat.LF = File3DDatBox.Checked
        CopyFormat(LeafAreaIndexBox, p.LeafAreaIndex)
        CopyFormat(LandUseBox, p.LandUse)
        CopyFormat(TerrainBox, p.Terrain)
        CopyFormat(RoughnessBox, p.Roughness)
        CopyFormat(PGStabilityBox, p.PGStability)
        CopyFormat(UStarBox, p.UStar)
        CopyFormat(MoninObukhovBox, p.MoninObukhov)
        CopyFormat(WStarBox, p.WStar)
        CopyFormat(MixingHeightBox, p.MixingHeight)
        CopyFormat(PrecipRateBox, p.PrecipRate)
        p.WindSpeedDirOrUV = WindSpeedDirOrUVBox.SelectedIndex

        p.CompatPlotIndex = CStr(CompatPlotBox.SelectedIndex + 1)
        p.IsOutputFormatAllText = AllTextBox.Checked
        p.PrecipRate.PF = PlotPrecipRateBox.Checked
        p.MixingHeight.PF = PlotMixingHeightBox.Checked
        p.PGStability.PF = PlotPGStabilityBox.Checked
        p.SteppingIntervalIndex = CStr(SteppingIntervalBox.Value)
        p.NumberOfSnapShots = CInt(SnapShotsBox.Value)

        p.NumberOfLayersSelectedListFile = CInt(ListLayersBox.Value)
        p.NumberOfLayersSelectedPlotFile = CInt(PlotLayersBox.Value)
        ' The wind format combo index is cast straight to the enum, so index 0 is enum value 0.
        ' The per-layer combos, by contrast, are shifted by one.
        p.AllLayersWindFormatLF = CType(ListWindFormatBox.SelectedIndex, TFormatLF)
        p.AllLayersWindFormatPF = CType(PlotWindFormatBox.SelectedIndex, TFormatPF)
        ' Slot 0 stays when no row is left, since Save reads it for FWS, LVECT, LTEMP and MVECT.
        ReDim Preserve p.SelectedLayers(0 To Math.Max(LayersTable.RowCount, 1) - 1)
        For i = 0 To LayersTable.RowCount - 1
            p.SelectedLayers(i).LayerIndex = CInt(LayersTable(0, i).Value)
            If CBool(LayersTable(1, i).Value) Then
                ' A ticked row takes the shared list-file format, so every printed layer uses the
                ' same wind format.
                p.SelectedLayers(i).HorizontalWind.FormatLF = p.AllLayersWindFormatLF
            Else
                p.SelectedLayers(i).HorizontalWind.FormatLF = TFormatLF.Undef
            End If
            p.SelectedLayers(i).VerticalWind.LF = CBool(LayersTable(2, i).Value)
            p.SelectedLayers(i).Temperature.LF = CBool(LayersTable(3, i).Value)
            If CBool(LayersTable(4, i).Value) Then
                p.SelectedLayers(i).HorizontalWind.FormatPF = p.AllLayersWindFormatPF
            Else
                p.SelectedLayers(i).HorizontalWind.FormatPF = TFormatPF.Undef
            End If
            p.SelectedLayers(i).Temperature.PF = CBool(LayersTable(5, i).Value)
        Next i

    End Sub

    ''' <summary>
    ''' Reverses the +1 shift and sets LF from the result. For example, index 0 gives Undef with LF
    ''' False, and index 2 gives FormatLF 1 with LF True.
    ''' </summary>
    Private Sub CopyFormat(ByVal Box As ComboBox, ByRef Var As TOutputOption)
        Var.FormatLF = CType(Box.SelectedIndex - 1, TFormatLF)
        Var.LF = Var.FormatLF <> TFormatLF.Undef
    End Sub

    ''' <summary>
    ''' Compares the form with PrtmetParamCopy field by field. Any difference also sets
    ''' ParamsEdited.
    ''' </summary>
    Private Function FormChanged() As Boolean
        Dim i As Integer
        Dim p As PrtmetInfo = PrtmetParamCopy

        FormChanged = False
        ' Or evaluates every operand, so each conversion here runs even after a difference is
        ' found. The last test also keeps the row loop within SelectedLayers: when there are more
        ' rows than slots, the change is reported before any slot is read.
        If HeaderVarBox.Checked <> p.HeaderVar.LF _
        Or ControlFileImageBox.Checked <> p.ControlFileImage.LF _
        Or SurfaceBox.Checked <> p.Surface.LF _
        Or UpperAirBox.Checked <> p.UpperAir.LF _
        Or PrecipitationBox.Checked <> p.Precipitation.LF _
        Or NearestSurfStationBox.Checked <> p.NearestSurfStation.LF _
        Or File3DDatBox.Checked <> p.File3DDat.LF _
        Or LeafAreaIndexBox.SelectedIndex <> p.LeafAreaIndex.FormatLF + 1 _
        Or LandUseBox.SelectedIndex <> p.LandUse.FormatLF + 1 _
        Or TerrainBox.SelectedIndex <> p.Terrain.FormatLF + 1 _
        Or RoughnessBox.SelectedIndex <> p.Roughness.FormatLF + 1 _
        Or PGStabilityBox.SelectedIndex <> p.PGStability.FormatLF + 1 _
        Or UStarBox.SelectedIndex <> p.UStar.FormatLF + 1 _
        Or MoninObukhovBox.SelectedIndex <> p.MoninObukhov.FormatLF + 1 _
        Or WStarBox.SelectedIndex <> p.WStar.FormatLF + 1 _
        Or MixingHeightBox.SelectedIndex <> p.MixingHeight.FormatLF + 1 _
        Or PrecipRateBox.SelectedIndex <> p.PrecipRate.FormatLF + 1 _
        Or WindSpeedDirOrUVBox.SelectedIndex <> p.WindSpeedDirOrUV _
        Or CompatPlotBox.SelectedIndex <> CInt(p.CompatPlotIndex) - 1 _
        Or AllTextBox.Checked <> p.IsOutputFormatAllText _
        Or PlotPrecipRateBox.Checked <> p.PrecipRate.PF _
        Or PlotMixingHeightBox.Checked <> p.MixingHeight.PF _
        Or PlotPGStabilityBox.Checked <> p.PGStability.PF _
        Or PlotWindFormatBox.SelectedIndex <> Math.Max(CInt(p.AllLayersWindFormatPF), 0) _
        Or SteppingIntervalBox.Value <> CInt(p.SteppingIntervalIndex) _
        Or SnapShotsBox.Value <> p.NumberOfSnapShots _
        Or ListLayersBox.Value <> p.NumberOfLayersSelectedListFile _
        Or PlotLayersBox.Value <> p.NumberOfLayersSelectedPlotFile _
        Or ListWindFormatBox.SelectedIndex <> Math.Max(CInt(p.AllLayersWindFormatLF), 0) _
        Or LayersTable.RowCount - 1 > p.SelectedLayers.GetUpperBound(0) Then
            FormChanged = True
        Else
            ' Only the ticks are compared per row. A change of the shared wind format is caught
            ' above by the wind format boxes.
            For i = 0 To LayersTable.RowCount - 1
                If CInt(LayersTable(0, i).Value) <> p.SelectedLayers(i).LayerIndex _
                Or CBool(LayersTable(1, i).Value) <> (p.SelectedLayers(i).HorizontalWind.FormatLF <> TFormatLF.Undef) _
                Or CBool(LayersTable(2, i).Value) <> p.SelectedLayers(i).VerticalWind.LF _
                Or CBool(LayersTable(3, i).Value) <> p.SelectedLayers(i).Temperature.LF _
                Or CBool(LayersTable(4, i).Value) <> (p.SelectedLayers(i).HorizontalWind.FormatPF <> TFormatPF.Undef) _
                Or CBool(LayersTable(5, i).Value) <> p.SelectedLayers(i).Temperature.PF Then
                    FormChanged = True
                End If
            Next i
        End If
        If FormChanged Then PrtmetParamCopy.ParamsEdited = True
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click, ButtonDone.Click
        ' OK and Done share this handler. Values are copied only when something differs, so
        ' ParamsEdited stays as it was when nothing was edited.
        If FormChanged() Then CopyParametersTo(PrtmetParamCopy)
        DialogResult = DialogResult.OK
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Keeps the edits, closes with Cancel and shows the processing options again, which hid
    ''' themselves behind this step.
    ''' </summary>
    Private Sub ButtonPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrevious.Click
        If FormChanged() Then CopyParametersTo(PrtmetParamCopy)
        DialogResult = DialogResult.Cancel
        ' Shows the previous form again once this dialog has been closed with Cancel. The edits
        ' above have already been kept.
        PrevFormCopy.Show()
    End Sub

    ''' <summary>
    ''' Keeps one row per layer in use: new rows take the layer after the one above, unticked.
    ''' </summary>
    Private Sub LayersBox_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListLayersBox.ValueChanged, PlotLayersBox.ValueChanged
        Dim i As Integer
        ' Rows from First onward are new. Existing rows keep their layer numbers and ticks, and
        ' lowering both counts drops rows from the bottom.
        Dim First As Integer = LayersTable.RowCount

        ' The table follows the larger count, because the list file uses the first rows and the
        ' plot file uses ticked rows from the same table.
        LayersTable.RowCount = CInt(Math.Max(ListLayersBox.Value, PlotLayersBox.Value))
        For i = First To LayersTable.RowCount - 1
            If i = 0 Then
                LayersTable(0, i).Value = 1
            Else
                ' For example, if the rows hold layers 1 and 4 and the count rises to 4, the new
                ' rows get 5 and 6.
                LayersTable(0, i).Value = CInt(LayersTable(0, i - 1).Value) + 1
            End If
        Next i
    End Sub
End Class
