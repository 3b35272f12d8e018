' Loads two ALVATRO text time-series files and plots them together on a ProEssentials scientific
' graph, either as two time series against date-time or as a scatter of one file's chosen variable
' against the other's. Every replot goes through PlotMultiALVATROFile, which rereads both files
' with ProcessALVATRO and then fills the chart for whichever mode button is checked. The browse
' buttons, mode buttons and both variable lists all end in that call. Form fields carry the paths,
' variable indices, parsed records and saved plotting methods between events. The new-file flags
' decide whether a read rebuilds a variable list, and SetPlotOptions_Default must run before the
' first plot because the plot copies the methods, line types and colours it sets.
Imports System.IO
Imports Gigasoft.ProEssentials
Imports Gigasoft.ProEssentials.Enums

Public Class frmMain

    ''' <summary>
    ''' CurrentPath is the starting folder for the open dialogs, and every assignment to it ends it
    ''' with a backslash.
    ''' </summary>
    Dim CurrentPath As String, CurrentFilename As String
    ''' <summary>
    ''' True makes the next ProcessALVATRO read of that file clear and refill its variable list and
    ''' reset its variable index to 0; PlotMultiALVATROFile sets both back to False after each plot.
    ''' </summary>
    Dim bNewALVATRO_File1 As Boolean, bNewALVATRO_File2 As Boolean

    Dim bFromOptXY1Click As Boolean, bFromOptYY2Click As Boolean, bInitial As Boolean

    ''' <summary>
    ''' Time zone text from each file's header, trimmed and upper-cased; file 1's is the one shown
    ''' in the time series X axis label.
    ''' </summary>
    Dim TimeZone_File1 As String, TimeZone_File2 As String
    ''' <summary>
    ''' Parallel per-variable arrays in the same order as the list items; missing values stay as
    ''' text and are converted to numbers where they are used.
    ''' </summary>
    Dim ALVATROVariable_Names_File1() As String, ALVATROVariable_Units_File1() As String, ALVATROVariable_MissingValue_File1() As String
    Dim ALVATROVariable_Names_File2() As String, ALVATROVariable_Units_File2() As String, ALVATROVariable_MissingValue_File2() As String
    ''' <summary>
    ''' Index of file 1's variable chosen in cboXY1Variable; its data sits in field 10 plus this
    ''' index of each data line.
    ''' </summary>
    Dim iVarXY1_File1 As Integer
    Dim iVarYY2_File1 As Integer
    Dim iVarXY1_File2 As Integer
    ''' <summary>
    ''' Index of file 2's variable chosen in cboYY2Variable, used the same way for file 2's data
    ''' lines.
    ''' </summary>
    Dim iVarYY2_File2 As Integer

    ''' <summary>
    ''' Number of data records parsed from each file on its most recent read.
    ''' </summary>
    Dim NumOfRecords_File1 As Integer, NumOfRecords_File2 As Integer
    ''' <summary>
    ''' Each file keeps one data column: file 1 fills Plot_XY1Data_File1 and file 2 fills
    ''' Plot_YY2Data_File2, while the other two data arrays are only reset; the date arrays are
    ''' filled only in time series mode.
    ''' </summary>
    Dim Plot_DateTime_File1() As DateTime
    Dim Plot_XY1Data_File1() As Double
    Dim Plot_YY2Data_File1() As Double
    Dim Plot_DateTime_File2() As DateTime
    Dim Plot_XY1Data_File2() As Double
    Dim Plot_YY2Data_File2() As Double

    ''' <summary>
    ''' Zoom bounds held by cboXY1Variable_TextChanged across a replot, with bZoomed recording
    ''' whether a zoom was active.
    ''' </summary>
    Dim XAxis_Min As Double
    Dim XAxis_Max As Double
    Dim YAxis_Min As Double
    Dim YAxis_Max As Double
    Dim bZoomed As Boolean
    ''' <summary>
    ''' Plotting methods per mode, copied from the chart before a mode or variable change and
    ''' written back by PlotMultiALVATROFile, so a method picked on the chart survives the replot.
    ''' </summary>
    Dim PlotMethod_Timeseries1 As Integer
    Dim PlotMethod_Timeseries2 As Integer
    Dim PlotMethod_Scatter As Integer
    ''' <summary>
    ''' Line types and colours are set once by SetPlotOptions_Default and applied to the chart on
    ''' every time series or scatter plot.
    ''' </summary>
    Dim PlotLineType_Timeseries1 As Integer
    Dim PlotLineType_Timeseries2 As Integer
    Dim PlotColor_Timeseries1 As Color
    Dim PlotColor_Timeseries2 As Color
    Dim PlotColor_Scatter As Color

    ''' <summary>
    ''' These counters are shared by every method. ProcessALVATRO and PlotMultiALVATROFile both loop on i,
    ''' so neither may be called from inside a loop on i.
    ''' </summary>
    Dim i As Integer, j As Integer
    ''' <summary>
    ''' Scratch fields shared like i and j; ProcessALVATRO overwrites all three, so nothing held in
    ''' them survives a replot.
    ''' </summary>
    Dim DummyInteger As Integer
    Dim DummyString As String
    Dim DummyArray() As String

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        bLoaded = True
        bInitial = True
        ' Starting folder for the first browse; each successful browse replaces it with the chosen
        ' file's folder.
        CurrentPath = "C:\"

        ' Must come before the first PlotMultiALVATROFile, which copies the methods, line types
        ' and colours set here onto the chart; before this call those fields are still zero and
        ' empty colours.
        SetPlotOptions_Default()

        txtALVATROFile1.Text = Application.StartupPath & "\sample1.alvatro"
        txtALVATROFile2.Text = Application.StartupPath & "\sample2.alvatro"
        ' Raising both flags makes the first read clear and refill both variable lists and reset
        ' both variable indices to 0.
        bNewALVATRO_File1 = True
        bNewALVATRO_File2 = True
        PlotMultiALVATROFile()
        ' Selecting by Text fires SelectedIndexChanged, which replots. The sample files must list at least
        ' two and three variables.
        cboXY1Variable.Text = cboXY1Variable.Items(1)
        cboYY2Variable.Text = cboYY2Variable.Items(2)

        ' This runs after the replots fired by the two selections above, so the title lasts only
        ' until the next replot, which writes its own main title.
        Pesgo_ALVATROPlot.PeString.MainTitle = "SAMPLE TIME SERIES PLOT"
        Pesgo_ALVATROPlot.PeFont.FontSize = FontSize.Large

        ' Colours labels and lists to match the two series; PlotMultiALVATROFile repeats this
        ' whenever it plots in time series mode.
        lblXY1.ForeColor = PlotColor_Timeseries1
        lblYY2.ForeColor = PlotColor_Timeseries2
        cboXY1Variable.ForeColor = PlotColor_Timeseries1
        cboYY2Variable.ForeColor = PlotColor_Timeseries2


    End Sub

    ''' <summary>
    ''' Picks file 1; the reread, list rebuild and replot happen only when the chosen path differs
    ''' from the text box, but the remembered folder is updated either way.
    ''' </summary>
    Private Sub cmdBrowse1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse1.Click

        Dim cFileInfo As System.IO.FileInfo

        OpenFileDLG_ALVATROFile.InitialDirectory = CurrentPath
        OpenFileDLG_ALVATROFile.Filter = "Timeseries File (*.alvatro)|*.alvatro"
        If OpenFileDLG_ALVATROFile.ShowDialog = DialogResult.OK Then
            cFileInfo = New System.IO.FileInfo(OpenFileDLG_ALVATROFile.FileName)    ' Get File Path.

            DummyString = OpenFileDLG_ALVATROFile.FileName
            If txtALVATROFile1.Text <> DummyString Then
                txtALVATROFile1.Text = DummyString
                ' Zoom is cleared before the new file is read and plotted, so the new data starts
                ' from the full range.
                Pesgo_ALVATROPlot.PeFunction.UndoZoom()
                ' The flag makes ProcessALVATRO(1) rebuild cboXY1Variable from the new header and
                ' reset iVarXY1_File1 to 0.
                bNewALVATRO_File1 = True
                PlotMultiALVATROFile()
                ' ProcessALVATRO reset the index to 0 and left the list unselected. Selecting item 0
                ' matches that index and replots.
                cboXY1Variable.Text = cboXY1Variable.Items(0)
            End If
            ' Directory.FullName has no trailing separator, so one is appended for the next
            ' dialog.
            CurrentPath = cFileInfo.Directory.FullName + "\" ' Save Path For Next Time.
            CurrentFilename = cFileInfo.Name        ' Save Filename For Next Time.
        End If

    End Sub

    ''' <summary>
    ''' Same flow as cmdBrowse1_Click for file 2, whose variable feeds the right axis in time series
    ''' mode or the Y values in scatter mode.
    ''' </summary>
    Private Sub cmdBrowse2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse2.Click

        Dim cFileInfo As System.IO.FileInfo

        OpenFileDLG_ALVATROFile.InitialDirectory = CurrentPath
        OpenFileDLG_ALVATROFile.Filter = "Timeseries File (*.alvatro)|*.alvatro"
        If OpenFileDLG_ALVATROFile.ShowDialog = DialogResult.OK Then
            cFileInfo = New System.IO.FileInfo(OpenFileDLG_ALVATROFile.FileName)    ' Get File Path.

            DummyString = OpenFileDLG_ALVATROFile.FileName
            If txtALVATROFile2.Text <> DummyString Then
                txtALVATROFile2.Text = DummyString
                Pesgo_ALVATROPlot.PeFunction.UndoZoom()
                bNewALVATRO_File2 = True
                PlotMultiALVATROFile()
                ' Needs the new file to declare at least one variable; the selection fires
                ' cboYY2Variable_TextChanged, which stores index 0 and plots again.
                cboYY2Variable.Text = cboYY2Variable.Items(0)
            End If
            CurrentPath = cFileInfo.Directory.FullName + "\" ' Save Path For Next Time.
            CurrentFilename = cFileInfo.Name        ' Save Filename For Next Time.
        End If

    End Sub

    ''' <summary>
    ''' Saves the chart's current method as the scatter method before leaving scatter mode; the
    ''' replot reads optTimeSeries.Checked, so it relies on the button already being checked when
    ''' Click is raised.
    ''' </summary>
    Private Sub optTimeSeries_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optTimeSeries.Click
        PlotMethod_Scatter = Pesgo_ALVATROPlot.PePlot.Method
        lblXY1.Text = "Y1:"
        lblYY2.Text = "Y2:"
        ' And evaluates both sides; the replot needs a file 1 path and a selected file 1 variable.
        If txtALVATROFile1.Text <> "" And cboXY1Variable.SelectedIndex <> -1 Then
            Pesgo_ALVATROPlot.PeFunction.UndoZoom()
            PlotMultiALVATROFile()
        End If
    End Sub

    Private Sub optScatter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optScatter.Click
        ' Saves both time series methods before leaving that mode, and PlotMultiALVATROFile puts
        ' them back when time series is chosen again.
        PlotMethod_Timeseries1 = Pesgo_ALVATROPlot.PePlot.Method
        PlotMethod_Timeseries2 = Pesgo_ALVATROPlot.PePlot.MethodII
        ' In scatter mode file 1's variable becomes X and file 2's becomes Y, so the labels switch
        ' to axis names.
        lblXY1.Text = "  X:"
        lblYY2.Text = "  Y:"
        ' Setting an index fires SelectedIndexChanged, which already replots, so the explicit replot is
        ' needed only for an existing selection.
        If cboYY2Variable.SelectedIndex = -1 Then
            cboYY2Variable.SelectedIndex = 0
        Else
            If txtALVATROFile1.Text <> "" Then
                Pesgo_ALVATROPlot.PeFunction.UndoZoom()
                PlotMultiALVATROFile()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Despite its name this handles SelectedIndexChanged, and the KeyUp handler calls it too; each
    ''' call rereads both files in full and replots with zoom cleared.
    ''' </summary>
    Private Sub cboYY2Variable_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboYY2Variable.SelectedIndexChanged
        ' Index -1 means nothing is chosen, as right after a list is cleared for a new file, and
        ' then nothing is plotted.
        If cboYY2Variable.SelectedIndex <> -1 Then
            ' The index must be stored before the reread, since ProcessALVATRO reads only that column.
            iVarYY2_File2 = cboYY2Variable.SelectedIndex
            Pesgo_ALVATROPlot.PeFunction.UndoZoom()
            PlotMultiALVATROFile()
        End If
    End Sub

    ''' <summary>
    ''' Handles a change of file 1's variable and, in time series mode, tries to keep the zoomed
    ''' time window across the replot.
    ''' </summary>
    Private Sub cboXY1Variable_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboXY1Variable.SelectedIndexChanged
        If cboXY1Variable.SelectedIndex <> -1 Then
            ' The chart's current method is saved for the active mode first, because
            ' PlotMultiALVATROFile writes the saved fields back onto the chart.
            If optTimeSeries.Checked = True Then
                PlotMethod_Timeseries1 = Pesgo_ALVATROPlot.PePlot.Method
                PlotMethod_Timeseries2 = Pesgo_ALVATROPlot.PePlot.MethodII
            ElseIf optScatter.Checked = True Then
                PlotMethod_Scatter = Pesgo_ALVATROPlot.PePlot.Method
            End If

            iVarXY1_File1 = cboXY1Variable.SelectedIndex

            ' Takes the zoom-keeping path in time series mode unless both new-file flags are still
            ' True; scatter mode and fresh files use the plain replot below.
            If (bNewALVATRO_File1 = False Or bNewALVATRO_File2 = False) And optTimeSeries.Checked = True Then
                ' Only the X range of an active zoom is saved; the old Y range is not reused.
                bZoomed = Pesgo_ALVATROPlot.PeGrid.Zoom.Mode
                If bZoomed Then
                    XAxis_Min = Pesgo_ALVATROPlot.PeGrid.Zoom.MinX
                    XAxis_Max = Pesgo_ALVATROPlot.PeGrid.Zoom.MaxX
                End If
                Pesgo_ALVATROPlot.PeFunction.UndoZoom()
                PlotMultiALVATROFile()
                If bZoomed Then
                    Call WAIT(1000)
                    ' X is restored from the saved range while Y comes from ManualMinY and
                    ' ManualMaxY after the replot, so a variable with a different scale keeps the
                    ' time window without the old variable's Y limits.
                    YAxis_Min = Pesgo_ALVATROPlot.PeGrid.Configure.ManualMinY
                    YAxis_Max = Pesgo_ALVATROPlot.PeGrid.Configure.ManualMaxY
                    Pesgo_ALVATROPlot.PeGrid.Zoom.MinX = XAxis_Min
                    Pesgo_ALVATROPlot.PeGrid.Zoom.MaxX = XAxis_Max
                    Pesgo_ALVATROPlot.PeGrid.Zoom.MinY = YAxis_Min
                    Pesgo_ALVATROPlot.PeGrid.Zoom.MaxY = YAxis_Max
                    ' The bounds are written before UndoZoom, and Zoom.Mode is set True only at
                    ' the end, once all four bounds are in place.
                    Pesgo_ALVATROPlot.PeFunction.UndoZoom()
                    Pesgo_ALVATROPlot.PeGrid.Zoom.Mode = True
                End If
            Else
                ' Plain replot from the full range for scatter mode or when both files are new.
                Pesgo_ALVATROPlot.PeFunction.UndoZoom()
                PlotMultiALVATROFile()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Routes key releases in the list to the selection handler, so arrowing through items replots
    ''' after each key while an item is selected.
    ''' </summary>
    Private Sub cboYY2Variable_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboYY2Variable.KeyUp
        cboYY2Variable_TextChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Same routing for file 1's list, keeping an active zoom in time series mode as the selection
    ''' handler does.
    ''' </summary>
    Private Sub cboXY1Variable_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboXY1Variable.KeyUp
        cboXY1Variable_TextChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Rereads both files, then fills the chart for the checked mode; if neither mode button is
    ''' checked only the reads and the flag reset happen. Both reads come first because the plot
    ''' needs both record counts and data arrays.
    ''' </summary>
    Function PlotMultiALVATROFile()
        ProcessALVATRO(1)
        ProcessALVATRO(2)

        If optTimeSeries.Checked = True Then
            Pesgo_ALVATROPlot.PeData.DateTimeMode = True
            Pesgo_ALVATROPlot.PePlot.Option.NullDataGaps = True
            ' Methods and line types are written back on every replot, so a change made on the
            ' chart lasts only if a handler saved it into these fields first.
            Pesgo_ALVATROPlot.PePlot.Method = PlotMethod_Timeseries1
            Pesgo_ALVATROPlot.PePlot.MethodII = PlotMethod_Timeseries2
            Pesgo_ALVATROPlot.PePlot.SubsetLineTypes(0) = PlotLineType_Timeseries1
            Pesgo_ALVATROPlot.PePlot.SubsetLineTypes(1) = PlotLineType_Timeseries2
            Pesgo_ALVATROPlot.PePlot.SubsetColors(0) = PlotColor_Timeseries1
            Pesgo_ALVATROPlot.PePlot.SubsetColors(1) = PlotColor_Timeseries2
            ' Subset 0 is file 1's variable and subset 1 is file 2's.
            Pesgo_ALVATROPlot.PeData.Subsets = 2

            lblXY1.ForeColor = PlotColor_Timeseries1
            lblYY2.ForeColor = PlotColor_Timeseries2
            cboXY1Variable.ForeColor = PlotColor_Timeseries1
            cboYY2Variable.ForeColor = PlotColor_Timeseries2


            ' Each Y axis takes its series colour, and RYAxisComparisonSubsets = 1 moves one
            ' subset to the right Y axis so file 2's variable gets its own scale.
            Pesgo_ALVATROPlot.PeColor.YAxis = PlotColor_Timeseries1
            Pesgo_ALVATROPlot.PeColor.RYAxis = PlotColor_Timeseries2
            Pesgo_ALVATROPlot.PePlot.RYAxisComparisonSubsets = 1

            Pesgo_ALVATROPlot.PeUserInterface.Allow.MultiAxesSizing = True
            Pesgo_ALVATROPlot.PeGrid.Option.YAxisVertGridNumbers = True

            Pesgo_ALVATROPlot.PeLegend.Show = False
            ' Both subsets share one PeData.Points value, so the shorter series is padded to the
            ' longer length. Example: 100 records in file 1 and 80 in file 2 give 100 points, and
            ' subset 1 indices 80 to 99 take file 1's times and file 2's missing value. File 1's
            ' missing values are plotted as the chart's null value, file 2's.
            Dim MissingValue_File1 As Double = CDbl(Trim(ALVATROVariable_MissingValue_File1(iVarXY1_File1)))
            If NumOfRecords_File1 > NumOfRecords_File2 Then
                Pesgo_ALVATROPlot.PeData.Points = NumOfRecords_File1
                For i = 0 To NumOfRecords_File1 - 1
                    ' Date-times go to the chart as OLE Automation day numbers, the form
                    ' DateTimeMode works with.
                    Pesgo_ALVATROPlot.PeData.Xii(0, i) = Plot_DateTime_File1(i).ToOADate
                    If Plot_XY1Data_File1(i) = MissingValue_File1 Then Pesgo_ALVATROPlot.PeData.Y(0, i) = Pesgo_ALVATROPlot.PeData.NullDataValue Else Pesgo_ALVATROPlot.PeData.Y(0, i) = Plot_XY1Data_File1(i)
                Next i
                For i = 0 To NumOfRecords_File2 - 1
                    Pesgo_ALVATROPlot.PeData.Xii(1, i) = Plot_DateTime_File2(i).ToOADate
                    ' File 2's values are copied unchanged; its missing value already equals
                    ' NullDataValue, which ProcessALVATRO(2) set.
                    Pesgo_ALVATROPlot.PeData.Y(1, i) = Plot_YY2Data_File2(i)
                Next i
                For i = NumOfRecords_File2 To NumOfRecords_File1 - 1
                    Pesgo_ALVATROPlot.PeData.Xii(1, i) = Plot_DateTime_File1(i).ToOADate
                    Pesgo_ALVATROPlot.PeData.Y(1, i) = ALVATROVariable_MissingValue_File2(iVarYY2_File2)
                Next i
            Else
                ' Equal counts land here too, and then the padding loop below runs zero times.
                ' Example: 80 and 100 records give 100 points, and subset 0 indices 80 to 99 take
                ' file 2's times with null values.
                Pesgo_ALVATROPlot.PeData.Points = NumOfRecords_File2
                For i = 0 To NumOfRecords_File1 - 1
                    Pesgo_ALVATROPlot.PeData.Xii(0, i) = Plot_DateTime_File1(i).ToOADate
                    If Plot_XY1Data_File1(i) = MissingValue_File1 Then Pesgo_ALVATROPlot.PeData.Y(0, i) = Pesgo_ALVATROPlot.PeData.NullDataValue Else Pesgo_ALVATROPlot.PeData.Y(0, i) = Plot_XY1Data_File1(i)
                Next i
                For i = 0 To NumOfRecords_File2 - 1
                    Pesgo_ALVATROPlot.PeData.Xii(1, i) = Plot_DateTime_File2(i).ToOADate
                    Pesgo_ALVATROPlot.PeData.Y(1, i) = Plot_YY2Data_File2(i)
                Next i
                For i = NumOfRecords_File1 To NumOfRecords_File2 - 1
                    Pesgo_ALVATROPlot.PeData.Xii(0, i) = Plot_DateTime_File2(i).ToOADate
                    Pesgo_ALVATROPlot.PeData.Y(0, i) = Pesgo_ALVATROPlot.PeData.NullDataValue
                Next i
            End If

            Pesgo_ALVATROPlot.PeString.MainTitle = "TIME SERIES PLOT"
            Pesgo_ALVATROPlot.PeString.SubTitle = """" + System.IO.Path.GetFileName(txtALVATROFile1.Text) + """, """ + System.IO.Path.GetFileName(txtALVATROFile2.Text) + """"

            ' The X label uses only file 1's time zone, even when file 2 declares a different one.
            Pesgo_ALVATROPlot.PeString.XAxisLabel = "DATE-TIME (" + TimeZone_File1 + ")"
            Pesgo_ALVATROPlot.PeString.YAxisLabel = ALVATROVariable_Names_File1(iVarXY1_File1) + " (" + ALVATROVariable_Units_File1(iVarXY1_File1) + ")"
            Pesgo_ALVATROPlot.PeString.RYAxisLabel = ALVATROVariable_Names_File2(iVarYY2_File2) + " (" + ALVATROVariable_Units_File2(iVarYY2_File2) + ")"

            Pesgo_ALVATROPlot.PeString.SubsetLabels(0) = ALVATROVariable_Names_File1(iVarXY1_File1)
            Pesgo_ALVATROPlot.PeString.SubsetLabels(1) = ALVATROVariable_Names_File2(iVarYY2_File2)


        ElseIf optScatter.Checked = True Then
            ' Scatter uses one subset with plain numeric X, pairing the two chosen variables by
            ' record position, not by time.
            Pesgo_ALVATROPlot.PeData.Subsets = 1
            Pesgo_ALVATROPlot.PeData.DateTimeMode = False
            Pesgo_ALVATROPlot.PePlot.Method = PlotMethod_Scatter
            Pesgo_ALVATROPlot.PePlot.MethodII = CType(1, SGraphPlottingMethodII)
            Pesgo_ALVATROPlot.PePlot.SubsetColors(0) = PlotColor_Scatter
            Pesgo_ALVATROPlot.PePlot.PointSize = PointSize.Large
            ' The point count is the shorter file. Example: 100 and 80 records give 80 points, and
            ' file 1's records 80 to 99 are not plotted.
            If NumOfRecords_File1 > NumOfRecords_File2 Then
                Pesgo_ALVATROPlot.PeData.Points = NumOfRecords_File2
            Else
                Pesgo_ALVATROPlot.PeData.Points = NumOfRecords_File1
            End If


            ' Values are written as read, with no missing-value substitution; the null settings in
            ' effect are the NullDataValueX and NullDataValue set by ProcessALVATRO.
            For i = 0 To Pesgo_ALVATROPlot.PeData.Points - 1
                Pesgo_ALVATROPlot.PeData.Xii(0, i) = Plot_XY1Data_File1(i)
                Pesgo_ALVATROPlot.PeData.Y(0, i) = Plot_YY2Data_File2(i)
            Next i

            Pesgo_ALVATROPlot.PeString.MainTitle = "SCATTER PLOT"
            Pesgo_ALVATROPlot.PeString.SubTitle = """" + System.IO.Path.GetFileName(txtALVATROFile1.Text) + """, """ + System.IO.Path.GetFileName(txtALVATROFile2.Text) + """"

            ' Zero puts no subset on the right axis, undoing the time series layout.
            Pesgo_ALVATROPlot.PePlot.RYAxisComparisonSubsets = 0

            Pesgo_ALVATROPlot.PeString.XAxisLabel = ALVATROVariable_Names_File1(iVarXY1_File1) + " (" + ALVATROVariable_Units_File1(iVarXY1_File1) + ")"

            ' Resets the left axis colour set in time series mode; the right axis colour is left
            ' unchanged.
            Pesgo_ALVATROPlot.PeColor.YAxis = Color.Black
            Pesgo_ALVATROPlot.PeString.YAxisLabel = ALVATROVariable_Names_File2(iVarYY2_File2) + " (" + ALVATROVariable_Units_File2(iVarYY2_File2) + ")"


        End If

        ' Clearing both flags after every plot makes later reads keep the lists and chosen
        ' indices; only the load and the browse handlers raise them again.
        bNewALVATRO_File1 = False
        bNewALVATRO_File2 = False

    End Function

    ''' <summary>
    ''' Reads the file whose path is in the text box for FileNumber 1 or 2: skips header sections,
    ''' records the time zone and variable table, then parses data lines until a blank line or end
    ''' of file. Only the selected variable's column is kept, so every variable change needs a
    ''' reread.
    ''' </summary>
    Function ProcessALVATRO(ByVal FileNumber As Integer)
        Dim ALVATROFileReader As StreamReader
        If FileNumber = 1 Then
            ALVATROFileReader = New StreamReader(txtALVATROFile1.Text)
        ElseIf FileNumber = 2 Then
            ALVATROFileReader = New StreamReader(txtALVATROFile2.Text)
        End If

        Dim DummyLine As String
        Dim DummyMonth As String
        Dim DummyDay As String
        Dim DummyYear As String
        Dim DummyHour As String
        Dim DummyMinute As String
        Dim DummySecond As String
        Dim DummyTotalSeconds As String
        Dim DummyDate As String
        Dim DummyTime As String

        ' The first line is ignored; the next line's text before its first dash is a count of
        ' lines to skip. Example: if that text is 3, the loop skips the next three lines.
        DummyLine = ALVATROFileReader.ReadLine
        DummyLine = ALVATROFileReader.ReadLine
        DummyArray = Split(DummyLine, "-")
        ' Implicit conversion of the trimmed text to Integer, so a non-numeric count raises an
        ' error.
        DummyInteger = Trim(DummyArray(0))
        For i = 0 To DummyInteger - 1
            DummyLine = ALVATROFileReader.ReadLine
        Next i
        DummyLine = ALVATROFileReader.ReadLine
        DummyArray = Split(DummyLine, "-")
        DummyInteger = Trim(DummyArray(0))
        For i = 0 To DummyInteger - 1
            DummyLine = ALVATROFileReader.ReadLine
        Next i
        ' Coordinate block: NONE skips nothing, LL skips two lines, UTM three and any other word
        ' four, since the loop runs from 0 to j inclusive.
        DummyLine = ALVATROFileReader.ReadLine
        DummyString = UCase(Trim(DummyLine))
        If DummyString <> "NONE" Then
            If DummyString = "LL" Then
                j = 1
            ElseIf DummyString = "UTM" Then
                j = 2
            Else
                j = 3
            End If
            For i = 0 To j
                DummyLine = ALVATROFileReader.ReadLine
            Next i
        End If
        ' The line after the coordinate block holds the time zone text.
        DummyLine = ALVATROFileReader.ReadLine


        If FileNumber = 1 Then
            TimeZone_File1 = Trim(UCase(DummyLine))
        ElseIf FileNumber = 2 Then
            TimeZone_File2 = Trim(UCase(DummyLine))
        End If


        ' Only a new file clears its list and resets its index; otherwise the existing index
        ' selects the column read below.
        If FileNumber = 1 Then
            If bNewALVATRO_File1 = True Then
                cboXY1Variable.Items.Clear()
                iVarXY1_File1 = 0
            End If
        ElseIf FileNumber = 2 Then
            If bNewALVATRO_File2 = True Then
                cboYY2Variable.Items.Clear()
                iVarYY2_File2 = 0
            End If
        End If

        ' Two lines are skipped, and the third gives the variable count before its dash; the three
        ' per-variable arrays are sized to that count.
        DummyLine = ALVATROFileReader.ReadLine
        DummyLine = ALVATROFileReader.ReadLine
        DummyLine = ALVATROFileReader.ReadLine
        DummyArray = Split(DummyLine, "-")
        DummyInteger = Trim(DummyArray(0))

        If FileNumber = 1 Then
            ReDim ALVATROVariable_Names_File1(0 To DummyInteger - 1), ALVATROVariable_Units_File1(0 To DummyInteger - 1), ALVATROVariable_MissingValue_File1(0 To DummyInteger - 1)
        ElseIf FileNumber = 2 Then
            ReDim ALVATROVariable_Names_File2(0 To DummyInteger - 1), ALVATROVariable_Units_File2(0 To DummyInteger - 1), ALVATROVariable_MissingValue_File2(0 To DummyInteger - 1)
        End If

        For i = 0 To DummyInteger - 1
            DummyLine = ALVATROFileReader.ReadLine
            ' After ReplaceMultipleSpacesWithSingleSpace, Split on single spaces gives field 0 as
            ' the name, 1 as the unit and 3 as the missing value kept as text; field 2 is not
            ' read.
            DummyString = ReplaceMultipleSpacesWithSingleSpace(DummyLine)
            DummyArray = Split(DummyString, " ")
            If FileNumber = 1 Then
                ALVATROVariable_Names_File1(i) = DummyArray(0)
                ALVATROVariable_Units_File1(i) = DummyArray(1)
                ALVATROVariable_MissingValue_File1(i) = DummyArray(3)
            ElseIf FileNumber = 2 Then
                ALVATROVariable_Names_File2(i) = DummyArray(0)
                ALVATROVariable_Units_File2(i) = DummyArray(1)
                ALVATROVariable_MissingValue_File2(i) = DummyArray(3)
            End If

            If FileNumber = 1 Then
                If bNewALVATRO_File1 = True Then
                    cboXY1Variable.Items.Add(ALVATROVariable_Names_File1(i) + " (" + ALVATROVariable_Units_File1(i) + ")")
                End If
            ElseIf FileNumber = 2 Then
                If bNewALVATRO_File2 = True Then
                    cboYY2Variable.Items.Add(ALVATROVariable_Names_File2(i) + " (" + ALVATROVariable_Units_File2(i) + ")")
                End If
            End If

        Next i

        ' Record arrays restart at one element and count 0; ReDim Preserve grows them by one per
        ' record below.
        If FileNumber = 1 Then
            NumOfRecords_File1 = 0
            ReDim Plot_DateTime_File1(0 To 0)
            ReDim Plot_XY1Data_File1(0 To 0)
            ReDim Plot_YY2Data_File1(0 To 0)
        ElseIf FileNumber = 2 Then
            NumOfRecords_File2 = 0
            ReDim Plot_DateTime_File2(0 To 0)
            ReDim Plot_XY1Data_File2(0 To 0)
            ReDim Plot_YY2Data_File2(0 To 0)
        End If

        ' DummyLine still holds the last variable line, so the loop is entered. ReadLine returns
        ' Nothing at end of file, which VB compares equal to an empty string, so reading stops at
        ' end of file or the first blank line.
        While DummyLine <> ""
            DummyLine = ALVATROFileReader.ReadLine
            If DummyLine <> "" Then
                DummyString = ReplaceMultipleSpacesWithSingleSpace(DummyLine)
                DummyArray = Split(DummyString, " ")

                ' Dates are parsed only in time series mode; in scatter mode the date arrays keep
                ' their single reset element.
                If optTimeSeries.Checked = True Then
                    ' Fields 5 to 9 are year, month, day, hour and a seconds count, and minute and
                    ' second come from the helpers. The date text is built month/day/year, and
                    ' Date.Parse reads it under the invariant culture.
                    DummyYear = DummyArray(5)
                    DummyMonth = DummyArray(6)
                    DummyDay = DummyArray(7)
                    DummyHour = DummyArray(8)
                    DummyDate = DummyMonth + "/" + DummyDay + "/" + DummyYear


                    DummyTotalSeconds = DummyArray(9)
                    DummyMinute = ExtractMMFromSeconds(DummyTotalSeconds)
                    DummySecond = ExtractSSFromSeconds(DummyTotalSeconds)

                    DummyTime = DummyHour + ":" + DummyMinute + ":" + DummySecond
                    If FileNumber = 1 Then
                        ReDim Preserve Plot_DateTime_File1(0 To NumOfRecords_File1)
                        Plot_DateTime_File1(NumOfRecords_File1) = Date.Parse(DummyDate + " " + DummyTime, System.Globalization.CultureInfo.InvariantCulture)
                    ElseIf FileNumber = 2 Then
                        ReDim Preserve Plot_DateTime_File2(0 To NumOfRecords_File2)
                        Plot_DateTime_File2(NumOfRecords_File2) = Date.Parse(DummyDate + " " + DummyTime, System.Globalization.CultureInfo.InvariantCulture)
                    End If
                End If

                If FileNumber = 1 Then
                    ReDim Preserve Plot_XY1Data_File1(0 To NumOfRecords_File1)
                    ' Data fields start at index 10, so variable k is field 10 + k; the text is
                    ' converted to Double on assignment.
                    Plot_XY1Data_File1(NumOfRecords_File1) = DummyArray(10 + iVarXY1_File1)
                ElseIf FileNumber = 2 Then
                    ReDim Preserve Plot_YY2Data_File2(0 To NumOfRecords_File2)
                    Plot_YY2Data_File2(NumOfRecords_File2) = DummyArray(10 + iVarYY2_File2)
                End If
            End If

            ' The count also rises on the final empty read, which the decrement after the loop
            ' undoes. Example: three data lines then end of file make four passes, count 4, then
            ' 3.
            If FileNumber = 1 Then
                NumOfRecords_File1 = NumOfRecords_File1 + 1
            ElseIf FileNumber = 2 Then
                NumOfRecords_File2 = NumOfRecords_File2 + 1
            End If
        End While

        If FileNumber = 1 Then
            NumOfRecords_File1 = NumOfRecords_File1 - 1
        ElseIf FileNumber = 2 Then
            NumOfRecords_File2 = NumOfRecords_File2 - 1
        End If

        ' File 1's missing value becomes NullDataValueX and file 2's becomes NullDataValue, which
        ' the time series plot uses for file 2 and for its nulled file 1 records.
        If FileNumber = 1 Then
            Pesgo_ALVATROPlot.PeData.NullDataValueX = Trim(ALVATROVariable_MissingValue_File1(iVarXY1_File1))
        ElseIf FileNumber = 2 Then
            Pesgo_ALVATROPlot.PeData.NullDataValue = Trim(ALVATROVariable_MissingValue_File2(iVarYY2_File2))
        End If

        ALVATROFileReader.Close()
    End Function

    ''' <summary>
    ''' Sets the starting methods, line types and colours for both modes plus the chart's cursor,
    ''' zoom, rendering, label and font options; Subsets, Method and MethodII set here are rewritten
    ''' by each plot.
    ''' </summary>
    Function SetPlotOptions_Default()
        Pesgo_ALVATROPlot.PeData.Subsets = 2
        ' Makes the chart use the PeData.Xii values that PlotMultiALVATROFile writes for both
        ' date-time and scatter X values.
        Pesgo_ALVATROPlot.PeData.UsingXDataii = True
        ' Line for time series and points for scatter; the mode and list handlers later refresh
        ' these fields from the chart.
        PlotMethod_Timeseries1 = SGraphPlottingMethod.Line
        PlotMethod_Timeseries2 = CType(0, SGraphPlottingMethodII)
        PlotMethod_Scatter = SGraphPlottingMethod.Point
        Pesgo_ALVATROPlot.PePlot.Method = PlotMethod_Timeseries1
        Pesgo_ALVATROPlot.PePlot.MethodII = PlotMethod_Timeseries2
        Pesgo_ALVATROPlot.PePlot.MarkDataPoints = False
        PlotLineType_Timeseries1 = LineType.ThinSolid
        PlotLineType_Timeseries2 = LineType.ThinSolid
        PlotColor_Timeseries1 = Color.DarkTurquoise
        PlotColor_Timeseries2 = Color.DarkMagenta
        PlotColor_Scatter = Color.DarkSlateBlue
        Pesgo_ALVATROPlot.PeUserInterface.Cursor.Mode = CursorMode.DataSquare
        Pesgo_ALVATROPlot.PeUserInterface.Cursor.PromptTracking = True
        Pesgo_ALVATROPlot.PeUserInterface.Cursor.PromptStyle = CType(3, CursorPromptStyle)
        Pesgo_ALVATROPlot.PeUserInterface.HotSpot.Data = True
        Pesgo_ALVATROPlot.PeUserInterface.Cursor.MouseCursorControl = True
        Pesgo_ALVATROPlot.PeUserInterface.Scrollbar.MouseDraggingX = True
        Pesgo_ALVATROPlot.PeUserInterface.Scrollbar.MouseDraggingY = True
        Pesgo_ALVATROPlot.PePlot.Option.BarGlassEffect = True
        Pesgo_ALVATROPlot.PePlot.Option.AreaGradientStyle = CType(13, PlotGradientStyle)
        Pesgo_ALVATROPlot.PePlot.Option.AreaBevelStyle = CType(2, BevelStyle)
        Pesgo_ALVATROPlot.PePlot.Option.SplineGradientStyle = CType(13, PlotGradientStyle)
        Pesgo_ALVATROPlot.PePlot.Option.SplineBevelStyle = CType(2, SplineBevelStyle)
        Pesgo_ALVATROPlot.PePlot.ZoomWindow.Show = True
        ' Zooming is allowed in both directions, and cboXY1Variable_TextChanged saves and restores
        ' the X part of such a zoom when file 1's variable changes.
        Pesgo_ALVATROPlot.PeUserInterface.Allow.Zooming = AllowZooming.HorzAndVert
        Pesgo_ALVATROPlot.PeUserInterface.Allow.ZoomStyle = CType(1, ZoomStyle)
        Pesgo_ALVATROPlot.PeUserInterface.Scrollbar.ScrollingHorzZoom = True
        Pesgo_ALVATROPlot.PeUserInterface.Scrollbar.ScrollingVertZoom = True
        Pesgo_ALVATROPlot.PeColor.BitmapGradientMode = False
        Pesgo_ALVATROPlot.PeColor.QuickStyle = CType(2, QuickStyle)
        Pesgo_ALVATROPlot.PeUserInterface.Allow.FocalRect = False
        Pesgo_ALVATROPlot.PeConfigure.PrepareImages = True
        Pesgo_ALVATROPlot.PeConfigure.CacheBmp = True
        Pesgo_ALVATROPlot.PeConfigure.RenderEngine = CType(2, RenderEngine)
        Pesgo_ALVATROPlot.PeConfigure.AntiAliasGraphics = True
        Pesgo_ALVATROPlot.PeConfigure.AntiAliasText = True

        Pesgo_ALVATROPlot.PeGrid.Option.TimeLabelType = CType(0, TimeLabelType)
        Pesgo_ALVATROPlot.PeGrid.Option.DayLabelType = CType(0, DayLabelType)
        Pesgo_ALVATROPlot.PeGrid.Option.MonthLabelType = CType(0, MonthLabelType)
        Pesgo_ALVATROPlot.PeGrid.Option.YearLabelType = CType(0, YearLabelType)
        Pesgo_ALVATROPlot.PePlot.Option.GradientBars = 8

        Pesgo_ALVATROPlot.PeFont.MainTitle.Bold = True
        Pesgo_ALVATROPlot.PeFont.SubTitle.Bold = False
        Pesgo_ALVATROPlot.PeFont.SubTitle.Font = "Arial"
        Pesgo_ALVATROPlot.PeFont.Label.Bold = True
        Pesgo_ALVATROPlot.PePlot.Option.LineShadows = True
        Pesgo_ALVATROPlot.PeFont.FontSize = Enums.FontSize.Large

        Pesgo_ALVATROPlot.PeColor.GraphBackground = Color.White
        Pesgo_ALVATROPlot.PeColor.Desk = Color.White

    End Function

    ''' <summary>
    ''' Shows the help form modally with this form as owner, through its default form instance.
    ''' </summary>
    Private Sub TorriVexHelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TorriVexHelpToolStripMenuItem.Click
        frmHelp.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Shows the splash form modally as the about box, also owned by this form.
    ''' </summary>
    Private Sub AboutTorriVexToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutTorriVexToolStripMenuItem1.Click
        frmSplashScreen.ShowDialog(Me)
    End Sub

End Class
