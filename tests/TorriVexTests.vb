Imports System.IO
Imports System.Reflection
Imports Gigasoft.ProEssentials

''' <summary>
''' The plotter reads sample1.alvatro and sample2.alvatro from the program's folder at start, here
''' the test runner's: each test writes them there first and removes them at the end.
''' </summary>
Public Class TorriVexTests
    Implements IDisposable

    ''' <summary>
    ''' The samples sit in the startup folder, where the plotter reads them at start. They lie
    ''' outside Driver's folder, so Dispose has to delete them.
    ''' </summary>
    Private ReadOnly Samples() As String = {Path.Combine(Application.StartupPath, "sample1.alvatro"), Path.Combine(Application.StartupPath, "sample2.alvatro")}

    Public Sub New()
        ' In file 1 the value is 10*v + r over five records, so A2 (v = 1) reads 10, 11, 12, 13,
        ' 14.
        WriteAlvatro(Samples(0), {"A1", "A2"}, 5, Function(r, v) 10 * v + r)
        ' In file 2 the value is 100*v - r over four records, with record 2 set to -99. B3 (v = 2)
        ' therefore reads 200, 199, -99, 197.
        WriteAlvatro(Samples(1), {"B1", "B2", "B3"}, 4, Function(r, v) If(r = 2, -99, 100 * v - r))
    End Sub

    ''' <summary>
    ''' xUnit builds a new instance for each test and disposes it afterwards, so every test starts
    ''' from freshly written samples and leaves none behind.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each sample In Samples
            File.Delete(sample)
        Next
    End Sub

    ''' <summary>
    ''' An ALVATRO file in the layout ProcessALVATRO reads: two counted header blocks, no
    ''' coordinates, the time zone, the variables (name, units, type, missing value -99), then one
    ''' record an hour from 2010-06-01 00:00: begin and end (year, month, day, hour, seconds; the
    ''' end 1800 s into its hour) and a value per variable.
    ''' </summary>
    Private Shared Sub WriteAlvatro(ByVal file As String, ByVal names() As String, ByVal rows As Integer, ByVal value As Func(Of Integer, Integer, Double))
        ' Each block's count comes before it ("1 - comment lines", "0 - source lines",
        ' names.Length variables), so each count must match the lines that follow.
        Dim lines As New List(Of String) From {"ALVATRO test file", "1 - comment lines", "written by the tests", "0 - source lines", "NONE", "UTC+0100", "station", "variables", names.Length & " - variables"}
        lines.AddRange(names.Select(Function(n) n & "  U" & n & "  REAL  -99"))
        For r As Integer = 0 To rows - 1
            ' Record r ends at hour r + 1 plus 1800 s, which is where its point is plotted. For
            ' example, r = 0 appears as "1 01:30".
            Dim begin As Date = New Date(2010, 6, 1).AddHours(r)
            lines.Add(begin.ToString("yyyy M d H") & " 0   " & begin.AddHours(1).ToString("yyyy M d H") & " 1800   " & _
                      String.Join("  ", Enumerable.Range(0, names.Length).Select(Function(v) CStr(value(r, v)))))
        Next
        ' IO.File is written out in full because the parameter named file hides the File class in
        ' case-insensitive VB.
        IO.File.WriteAllLines(file, lines)
    End Sub

    Private Shared Function Start() As Driver
        Return New Driver("TorriVex", Function(d) Driver.DefaultForm(GetType(TorriVex.frmMain)))
    End Function

    Private Shared Function Chart(ByVal d As Driver) As Pesgo
        Return d.Ctl(Of Pesgo)("Pesgo_ALVATROPlot")
    End Function

    ''' <summary>A subset's points as "x;y" (x as a date in date-time mode).</summary>
    Private Shared Function Plotted(ByVal c As Pesgo, ByVal subset As Integer) As String()
        ' Points is one count for all subsets, so a shorter file still gives that many entries. In
        ' date-time mode Xii holds OLE dates, shown here as day and time.
        Return Enumerable.Range(0, c.PeData.Points).Select(Function(p) If(c.PeData.DateTimeMode, Date.FromOADate(c.PeData.Xii(subset, p)).ToString("d HH:mm"), CStr(c.PeData.Xii(subset, p))) & ";" & c.PeData.Y(subset, p)).ToArray()
    End Function

    ''' <summary>The mouse on the chart, as the user presses or lets go of a button.</summary>
    Private Shared Sub Mouse(ByVal c As Pesgo, ByVal handler As String, ByVal button As MouseButtons, ByVal x As Integer, ByVal y As Integer)
        ' OnMouseDown and OnMouseUp are protected members of Control. They are invoked by
        ' reflection so the chart's own handlers run just as for a real press.
        GetType(Control).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New MouseEventArgs(button, 1, x, y, 0)})
    End Sub

    <Fact>
    Public Sub StartShowsTheSplashThenThePlotOfTheSamples()
        ' A new start of the program: no main window is up yet.
        GetType(TorriVex.frmMain).Assembly.GetType("TorriVex.ModUtilities").GetField("bLoaded").SetValue(Nothing, False)
        Dim splash As Form = Driver.DefaultForm(GetType(TorriVex.frmSplashScreen))
        ' Whether the splash's window is on the X display (Mono's own record of it) while it waits.
        Dim seen As New List(Of Boolean)
        ' The splash's state is sampled every 100 ms while Driver waits on it. Ticks before the
        ' handle exists or after disposal are skipped.
        Dim ticker As New Timer With {.Interval = 100}
        AddHandler ticker.Tick, Sub()
                                    If splash.IsDisposed OrElse Not splash.IsHandleCreated Then Return
                                    Dim window As Object = GetType(Form).Assembly.GetType("System.Windows.Forms.Hwnd").GetMethod("ObjectFromHandle").Invoke(Nothing, {splash.Handle})
                                    seen.Add(CBool(window.GetType().GetProperty("Mapped").GetValue(window, Nothing)))
                                End Sub
        ticker.Start()
        ' The Driver wraps the splash instance made above instead of creating a new form.
        Using d = New Driver("TorriVex", Function(x) splash)
            ' The timer is disposed once the splash is gone, so it does not tick during the
            ' assertions.
            ticker.Dispose()
            ' The splash is on screen for its three seconds, then opens the main window and closes.
            Assert.NotEmpty(seen)
            Assert.DoesNotContain(False, seen)
            Dim main As Form = Driver.DefaultForm(GetType(TorriVex.frmMain))
            Try
                Assert.True(d.Form.IsDisposed)
                Assert.True(main.Visible)
                Dim c As Pesgo = Driver.Find(Of Pesgo)(main, "Pesgo_ALVATROPlot")
                Assert.Equal("SAMPLE TIME SERIES PLOT", c.PeString.MainTitle)
                Assert.Equal(5, c.PeData.Points)
            Finally
                ' The main window is not Driver's form, so the test disposes it itself.
                main.Dispose()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub TimeSeriesPlotsFile1OnTheLeftAndFile2OnTheRightAgainstTime()
        Using d = Start()
            Dim c As Pesgo = Chart(d)
            ' By default each box shows the last variable of its file: A2 of two and B3 of three.
            Assert.Equal({"A2 (UA2)", "B3 (UB3)"}, {d.Text("cboXY1Variable"), d.Text("cboYY2Variable")})
            Assert.True(c.PeData.DateTimeMode)
            ' One subset is compared on the right axis, namely file 2's.
            Assert.Equal(1, c.PePlot.RYAxisComparisonSubsets)
            Assert.Equal({"1 01:30;10", "1 02:30;11", "1 03:30;12", "1 04:30;13", "1 05:30;14"}, Plotted(c, 0))
            ' File 2 has one record fewer: its last point takes file 1's time and its missing value.
            Assert.Equal({"1 01:30;200", "1 02:30;199", "1 03:30;-99", "1 04:30;197", "1 05:30;-99"}, Plotted(c, 1))
            Assert.Equal(-99, c.PeData.NullDataValue)
            Assert.Equal({"DATE-TIME (UTC+0100)", "A2 (UA2)", "B3 (UB3)"}, {c.PeString.XAxisLabel, c.PeString.YAxisLabel, c.PeString.RYAxisLabel})
        End Using
    End Sub

    <Fact>
    Public Sub ScatterPlotsFile1AgainstFile2RecordByRecordAndTimeSeriesComesBack()
        Using d = Start()
            Dim c As Pesgo = Chart(d)
            d.Ctl(Of RadioButton)("optScatter").PerformClick()
            Assert.Equal({"  X:", "  Y:"}, {d.Text("lblXY1"), d.Text("lblYY2")})
            Assert.False(c.PeData.DateTimeMode)
            Assert.Equal(1, c.PeData.Subsets)
            ' Scatter pairs the records by index and stops at file 2's four records, with x from
            ' A2 and y from B3, including the -99.
            Assert.Equal({"10;200", "11;199", "12;-99", "13;197"}, Plotted(c, 0))
            Assert.Equal({"SCATTER PLOT", "A2 (UA2)", "B3 (UB3)"}, {c.PeString.MainTitle, c.PeString.XAxisLabel, c.PeString.YAxisLabel})
            d.Ctl(Of RadioButton)("optTimeSeries").PerformClick()
            Assert.Equal(2, c.PeData.Subsets)
            ' Switching back restores both subsets and the time axis.
            Assert.Equal("1 01:30;10", Plotted(c, 0)(0))
        End Using
    End Sub

    <Fact>
    Public Sub BrowseRereadsAFileRebuildsItsListAndRedraws()
        Using d = Start()
            Dim c As Pesgo = Chart(d)
            WriteAlvatro(d.InDir("other1.alvatro"), {"C1", "C2", "C3"}, 2, Function(r, v) 1000 + r)
            WriteAlvatro(d.InDir("other2.alvatro"), {"D1"}, 3, Function(r, v) 5 - r)
            d.Click("cmdBrowse1", d.InDir("other1.alvatro"))
            Assert.Equal({"C1 (UC1)", "C2 (UC2)", "C3 (UC3)"}, d.Ctl(Of ComboBox)("cboXY1Variable").Items.Cast(Of String))
            Assert.Equal("C1 (UC1)", d.Text("cboXY1Variable"))
            ' Two records of 1000 + r are followed by -99 up to file 2's four points, and the
            ' later times follow file 2's records.
            Assert.Equal({"1 01:30;1000", "1 02:30;1001", "1 03:30;-99", "1 04:30;-99"}, Plotted(c, 0))
            d.Click("cmdBrowse2", d.InDir("other2.alvatro"))
            Assert.Equal({"D1 (UD1)"}, d.Ctl(Of ComboBox)("cboYY2Variable").Items.Cast(Of String))
            ' D1 reads 5 - r over three records. File 1 now has two, so three points are plotted.
            Assert.Equal({"1 01:30;5", "1 02:30;4", "1 03:30;3"}, Plotted(c, 1))
            Assert.Equal("""other1.alvatro"", ""other2.alvatro""", c.PeString.SubTitle)
        End Using
    End Sub

    <Fact>
    Public Sub AnotherY1KeepsTheZoomedTimeRangeAndAnotherY2ShowsItAll()
        Using d = Start()
            Dim c As Pesgo = Chart(d)
            Mouse(c, "OnMouseDown", MouseButtons.Left, 100, 100)
            ' A left drag from (100,100) to (300,300) zooms to an x range that lies strictly
            ' inside the first and last times.
            Mouse(c, "OnMouseUp", MouseButtons.Left, 300, 300)
            Assert.True(c.PeGrid.Zoom.Mode)
            Dim range() As Double = {c.PeGrid.Zoom.MinX, c.PeGrid.Zoom.MaxX}
            Assert.True(range(0) > c.PeData.Xii(0, 0) AndAlso range(1) < c.PeData.Xii(0, 4))
            d.Ctl(Of ComboBox)("cboXY1Variable").SelectedIndex = 0
            ' A1 at record 0 is 10*0 + 0 = 0, and the zoom range stays exactly as it was before
            ' the change.
            Assert.Equal("1 01:30;0", Plotted(c, 0)(0))
            Assert.True(c.PeGrid.Zoom.Mode)
            Assert.Equal(range, {c.PeGrid.Zoom.MinX, c.PeGrid.Zoom.MaxX})
            ' A right press alone turns zoom off.
            Mouse(c, "OnMouseDown", MouseButtons.Right, 200, 200)
            Assert.False(c.PeGrid.Zoom.Mode)
            Mouse(c, "OnMouseDown", MouseButtons.Left, 100, 100)
            Mouse(c, "OnMouseUp", MouseButtons.Left, 300, 300)
            d.Ctl(Of ComboBox)("cboYY2Variable").SelectedIndex = 0
            Assert.False(c.PeGrid.Zoom.Mode)
            ' Changing Y2 leaves zoom off, and B1 at record 0 is 100*0 - 0 = 0.
            Assert.Equal("1 01:30;0", Plotted(c, 1)(0))
        End Using
    End Sub

    <Fact>
    Public Sub HelpAndAboutShowTheSplashWithoutASecondMainWindow()
        Using d = Start()
            Dim help As String = ""
            d.Click("TorriVexHelpToolStripMenuItem", Function(f)
                                                         help = Driver.Find(Of TextBox)(f, "txtHelp").Text
                                                         Return "Close"
                                                     End Function)
            Assert.Contains("two ALVATRO files", help)
            d.Click("AboutTorriVexToolStripMenuItem1", Function(f)
                                                           Assert.Equal("v1.8", Driver.Find(Of Label)(f, "lblVersion").Text)
                                                           ' Clicking the picture is how the About box is
                                                           ' dismissed, so the answer returns Nothing and
                                                           ' presses no button.
                                                           GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Driver.Find(Of PictureBox)(f, "PictureBox1"), {EventArgs.Empty})
                                                           Return Nothing
                                                       End Function)
            ' Afterwards the only visible form is the original main form, so About did not open a
            ' second main window.
            Assert.Equal({d.Form}, Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible))
        End Using
    End Sub
End Class
