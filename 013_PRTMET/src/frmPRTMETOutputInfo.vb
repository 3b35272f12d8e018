''' <summary>
''' Output file options: what the list file prints (Input Group 2), the plot files (Input Group 3)
''' and the 3-D layers of both. Opened alone from Input > Output File Options (OK, Cancel) or as
''' the step after frmPRTMETProc in sequential mode (Previous, Done).
''' </summary>
Public Class frmPRTMETOutputInfo
    Private PrevFormCopy As frmPRTMETProc
    Public PrtmetParamCopy As PrtmetInfo
    ''' <summary>The controls' values as GetParametersFrom left them, to tell an edit.</summary>
    Private ShownValues As String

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
            Boxes(i).SelectedIndex = Formats(i).FormatLF + 1
        Next i
        WindSpeedDirOrUVBox.SelectedIndex = p.WindSpeedDirOrUV

        CompatPlotBox.SelectedIndex = CInt(p.CompatPlotIndex) - 1
        AllTextBox.Checked = p.IsOutputFormatAllText
        PlotPrecipRateBox.Checked = p.PrecipRate.PF
        PlotMixingHeightBox.Checked = p.MixingHeight.PF
        PlotPGStabilityBox.Checked = p.PGStability.PF
        PlotWindFormatBox.SelectedIndex = Math.Max(CInt(p.AllLayersWindFormatPF), 0)
        SteppingIntervalBox.Value = CInt(p.SteppingIntervalIndex)
        SnapShotsBox.Value = p.NumberOfSnapShots

        ' Row i is slot i of SelectedLayers: the list file takes the first N3D rows and the plot
        ' files the first NZPLOT rows.
        ListLayersBox.Maximum = Math.Max(p.NumberOfLayers, p.NumberOfLayersSelectedListFile)
        PlotLayersBox.Maximum = Math.Max(p.NumberOfLayers, p.NumberOfLayersSelectedPlotFile)
        ListLayersBox.Value = p.NumberOfLayersSelectedListFile
        PlotLayersBox.Value = p.NumberOfLayersSelectedPlotFile
        ListWindFormatBox.SelectedIndex = Math.Max(CInt(p.AllLayersWindFormatLF), 0)
        For i = 0 To LayersTable.RowCount - 1
            LayersTable(0, i).Value = p.SelectedLayers(i).LayerIndex
            LayersTable(1, i).Value = p.SelectedLayers(i).HorizontalWind.FormatLF <> TFormatLF.Undef
            LayersTable(2, i).Value = p.SelectedLayers(i).VerticalWind.LF
            LayersTable(3, i).Value = p.SelectedLayers(i).Temperature.LF
            LayersTable(4, i).Value = p.SelectedLayers(i).HorizontalWind.FormatPF <> TFormatPF.Undef
            LayersTable(5, i).Value = p.SelectedLayers(i).Temperature.PF
        Next i

        ShownValues = FormValues()
    End Sub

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
        p.AllLayersWindFormatLF = CType(ListWindFormatBox.SelectedIndex, TFormatLF)
        p.AllLayersWindFormatPF = CType(PlotWindFormatBox.SelectedIndex, TFormatPF)
        ' Slot 0 stays when no row is left, since Save reads it for FWS, LVECT, LTEMP and MVECT.
        ReDim Preserve p.SelectedLayers(0 To Math.Max(LayersTable.RowCount, 1) - 1)
        For i = 0 To LayersTable.RowCount - 1
            p.SelectedLayers(i).LayerIndex = CInt(LayersTable(0, i).Value)
            p.SelectedLayers(i).HorizontalWind.FormatLF = If(CBool(LayersTable(1, i).Value), p.AllLayersWindFormatLF, TFormatLF.Undef)
            p.SelectedLayers(i).VerticalWind.LF = CBool(LayersTable(2, i).Value)
            p.SelectedLayers(i).Temperature.LF = CBool(LayersTable(3, i).Value)
            p.SelectedLayers(i).HorizontalWind.FormatPF = If(CBool(LayersTable(4, i).Value), p.AllLayersWindFormatPF, TFormatPF.Undef)
            p.SelectedLayers(i).Temperature.PF = CBool(LayersTable(5, i).Value)
        Next i

    End Sub

    Private Sub CopyFormat(ByVal Box As ComboBox, ByRef Var As TOutputOption)
        Var.FormatLF = CType(Box.SelectedIndex - 1, TFormatLF)
        Var.LF = Var.FormatLF <> TFormatLF.Undef
    End Sub

    ''' <summary>
    ''' Every box, check box and layer cell of the form, in one string.
    ''' </summary>
    Private Function FormValues() As String
        Dim Values As New List(Of String)
        Dim Pending As New Queue(Of Control)({Me})
        Do While Pending.Count > 0
            Dim c As Control = Pending.Dequeue()
            For Each Child As Control In c.Controls
                Pending.Enqueue(Child)
            Next
            If TypeOf c Is CheckBox Then Values.Add(CStr(CType(c, CheckBox).Checked))
            If TypeOf c Is ComboBox Then Values.Add(CStr(CType(c, ComboBox).SelectedIndex))
            If TypeOf c Is NumericUpDown Then Values.Add(CStr(CType(c, NumericUpDown).Value))
        Loop
        For Each Row As DataGridViewRow In LayersTable.Rows
            For Each Cell As DataGridViewCell In Row.Cells
                Values.Add(CStr(Cell.Value))
            Next
        Next
        Return String.Join("|", Values)
    End Function

    ''' <summary>
    ''' Copies the form into PrtmetParamCopy and sets ParamsEdited when anything was changed.
    ''' </summary>
    Private Sub CopyIfChanged()
        If FormValues() <> ShownValues Then
            PrtmetParamCopy.ParamsEdited = True
            CopyParametersTo(PrtmetParamCopy)
        End If
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click, ButtonDone.Click
        CopyIfChanged()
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
        CopyIfChanged()
        DialogResult = DialogResult.Cancel
        PrevFormCopy.Show()
    End Sub

    ''' <summary>
    ''' Keeps one row per layer in use: new rows take the layer after the one above, unticked.
    ''' </summary>
    Private Sub LayersBox_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListLayersBox.ValueChanged, PlotLayersBox.ValueChanged
        Dim i As Integer
        Dim First As Integer = LayersTable.RowCount

        LayersTable.RowCount = CInt(Math.Max(ListLayersBox.Value, PlotLayersBox.Value))
        For i = First To LayersTable.RowCount - 1
            LayersTable(0, i).Value = If(i = 0, 1, CInt(LayersTable(0, i - 1).Value) + 1)
        Next i
    End Sub
End Class
