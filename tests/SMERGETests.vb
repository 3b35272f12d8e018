Imports System.IO

''' <summary>
''' Each test drives one fresh SMERGE main form through Driver, answering its dialogs in order. The
''' checks cover the saved smerge.inp, what the forms show after it is reopened, CALPRO.CFG,
''' CALVIEW.CFG and the run batch file.
''' </summary>
Public Class SMERGETests

    ''' <summary>No for the save question each dialog asks as its button closes it under Mono (see TERRELTests).</summary>
    Private Const Closing As String = "No"

    ''' <summary>Starts SMERGE's main form: the default instance, whose folder guess its station form asks.</summary>
    Private Shared Function Start() As Driver
        ' As in READ62Tests, nothing is written before the form is made, so it starts from
        ' CALPRO.CFG and its defaults.
        Return New Driver("SMERGE", Function(d) Driver.DefaultForm(GetType(SMERGE.frmMain)))
    End Function

    ''' <summary>Saves as smerge.inp, starts the program again and opens that file.</summary>
    Private Shared Sub SaveAndOpenBack(ByVal d As Driver)
        ' Saving, restarting and then opening makes every later check depend on what smerge.inp
        ' holds.
        d.Click("MenuSaveAsFile", d.InDir("smerge.inp"))
        d.Restart()
        d.Click("MenuOpenFile", d.InDir("smerge.inp"))
    End Sub

    ''' <summary>A SURF.DAT (version 2.1) header with two stations.</summary>
    Friend Const SurfDat As String = "SURF.DAT        2.1             Hour Start and End Times with Seconds" & vbCrLf & _
        "   1" & vbCrLf & "Produced by SMERGE" & vbCrLf & "NONE" & vbCrLf & "UTC-0500" & vbCrLf & _
        "  2009  1  0  0  2009  2  0  0     2" & vbCrLf & "  14735" & vbCrLf & "  94725" & vbCrLf

    <Fact>
    Public Sub StartShowsCalproCfgAndDefaults()
        Using d = Start()
            Assert.Equal("Untitled - SMERGE", d.Form.Text)
            ' The format and packing boxes are combo boxes read through their text.
            Assert.Equal({d.Dir, d.InDir("smerge.exe"), d.InDir("params.txt"), "Formatted", "Not Packed"}, _
                {"CurrentDirectory", "ExecutableFile", "ParameterFile", "FileFormattedBox", "FilePackedBox"}.Select(Function(n) d.Text(n)))
        End Using
    End Sub

    <Fact>
    Public Sub BrowseButtonsFillTheirBoxes()
        Using d = Start()
            Dim work As String = d.InDir("work")
            Directory.CreateDirectory(work)
            d.Browse("BrowseFolder", "CurrentDirectory", work)
            d.Browse("BrowseExe", "ExecutableFile", d.InDir("smerge.exe"))
            d.Browse("BrowsePmt", "ParameterFile", d.InDir("params.txt"))
        End Using
    End Sub

    <Fact>
    Public Sub MainFieldsWithFormatAndPackingSaveAndOpenBack()
        Using d = Start()
            ' A bare file name is used; the saved line at exit shows that it is written as typed,
            ' without a folder.
            d.SetText("DataOutputFile", "surf1.dat")
            d.Ctl(Of ComboBox)("FileFormattedBox").SelectedIndex = 1
            d.Ctl(Of ComboBox)("FilePackedBox").SelectedIndex = 1
            d.Ctl(Of RadioButton)("ConvertToUpperCaseButtonYes").Checked = True
            SaveAndOpenBack(d)
            Dim saved As String = File.ReadAllText(d.InDir("smerge.inp"))
            ' Index 1 of each combo box is saved as the number itself, IOFORM = 1 and IOPACK = 1.
            Assert.Contains("! IOFORM = 1 ", saved)
            Assert.Contains("! IOPACK = 1 ", saved)
            Assert.EndsWith("smerge.inp - SMERGE", d.Form.Text)
            ' The output name returns upper-cased because of the Yes radio button, and the two
            ' combo boxes show the texts of index 1.
            Assert.Equal({"SURF1.DAT", "Unformatted", "Packed"}, {d.Text("DataOutputFile"), d.Text("FileFormattedBox"), d.Text("FilePackedBox")})
            Assert.True(d.Ctl(Of RadioButton)("ConvertToUpperCaseButtonYes").Checked)
        End Using
    End Sub

    <Fact>
    Public Sub NewAsksToSaveEditsThenStartsFromCalproCfg()
        Using d = Start()
            d.SetText("DataOutputFile", "surf1.dat")
            ' No discards the edit, so New brings back the default surf.dat.
            d.Click("MenuNewFile", "No")
            Assert.Contains("have been changed", d.Shown(0))
            Assert.Equal("surf.dat", d.Text("DataOutputFile"))
            ' Once a file is opened, Open asks again, and Cancel opens nothing.
            d.Click("MenuSaveAsFile", d.InDir("smerge.inp"))
            d.Click("MenuOpenFile", d.InDir("smerge.inp"))
            d.Click("MenuOpenFile", "Cancel")
            ' Last picks the newest message, so the check holds however many came before it.
            Assert.Contains("have been changed", d.Shown.Last())
        End Using
    End Sub

    <Fact>
    Public Sub ProcessingPeriodAndTimeZoneSaveAndOpenBack()
        Using d = Start()
            d.Click("ProcessingOptionsToolStripMenuItem", Function(f)
                                                               Driver.Find(Of DateTimePicker)(f, "StartDateBox").Value = New Date(2009, 1, 2)
                                                               Driver.Find(Of DateTimePicker)(f, "EndDateBox").Value = New Date(2009, 2, 3)
                                                               Driver.Find(Of NumericUpDown)(f, "StartMinBox").Value = 5
                                                               Driver.Find(Of NumericUpDown)(f, "StartSecBox").Value = 30
                                                               ' Index 16 is the entry that the saved ABTZ line
                                                               ' below expects as UTC+0330.
                                                               Driver.Find(Of ComboBox)(f, "TimeZoneBox").SelectedIndex = 16
                                                               Return "OK"
                                                           End Function, Closing)
            SaveAndOpenBack(d)
            ' IBSEC is minutes and seconds only: 5 × 60 + 30 = 330.
            Assert.Contains("! IBSEC = 330  !", File.ReadAllText(d.InDir("smerge.inp")))
            Assert.Contains("! ABTZ = UTC+0330  !", File.ReadAllText(d.InDir("smerge.inp")))
            Dim shown As String() = Nothing
            d.Click("ProcessingOptionsToolStripMenuItem", Function(f)
                                                               ' JulianDayEnd is trimmed because the label carries
                                                               ' padding. For the end date set above it reads 34,
                                                               ' which is 31 + 3.
                                                               shown = {Driver.Find(Of DateTimePicker)(f, "StartDateBox").Value.ToString("yyyyMMdd"), _
                                                                        Driver.Find(Of DateTimePicker)(f, "EndDateBox").Value.ToString("yyyyMMdd"), _
                                                                        Driver.Find(Of Label)(f, "JulianDayEnd").Text.Trim(), _
                                                                        CStr(Driver.Find(Of NumericUpDown)(f, "StartMinBox").Value), CStr(Driver.Find(Of NumericUpDown)(f, "StartSecBox").Value), _
                                                                        CStr(Driver.Find(Of ComboBox)(f, "TimeZoneBox").SelectedIndex)}
                                                               ' Cancel leaves the reopened dialog without changing
                                                               ' the loaded values.
                                                               Return "Cancel"
                                                           End Function, Closing)
            Assert.Equal({"20090102", "20090203", "34", "5", "30", "16"}, shown)
        End Using
    End Sub

    <Fact>
    Public Sub StationsWithAPreviousSurfDatSaveAndOpenBackWithTheirElevations()
        Using d = Start()
            File.WriteAllText(d.InDir("prev.dat"), SurfDat)
            For Each f In {"a.dat", "b.dat", "c.dat"}
                File.WriteAllText(d.InDir(f), "")
            Next
            d.Click("StationInfoToolStripMenuItem", _
                    Function(f)
                        ' Choosing Yes for a previous SURF.DAT is what lets Browse be answered
                        ' with prev.dat.
                        Driver.Find(Of RadioButton)(f, "YesButton").Checked = True
                        Return "Browse"
                    End Function, d.InDir("prev.dat"), _
                    Function(f)
                        Dim prev = Driver.Find(Of CheckedListBox)(f, "PrevStationsListBox")
                        ' Both station numbers read from prev.dat are checked. They come back
                        ' below as the checked items.
                        prev.SetItemChecked(0, True)
                        prev.SetItemChecked(1, True)
                        Driver.Find(Of ComboBox)(f, "MetFileFormatBox").SelectedIndex = 4
                        Driver.Find(Of RadioButton)(f, "MetricUnitsButton").Checked = True
                        Driver.Find(Of RadioButton)(f, "YesStationPressureButton").Checked = True
                        Dim grid = Driver.Find(Of DataGridView)(f, "StationListBox")
                        ' The current cell chooses the row where Insert places the new files. The
                        ' two paths joined by "|" answer the file dialog as a multiple selection.
                        grid.CurrentCell = grid(0, 0)
                        Return "Insert file(s)..."
                    End Function, d.InDir("a.dat") & "|" & d.InDir("b.dat"), _
                    Function(f)
                        Dim grid = Driver.Find(Of DataGridView)(f, "StationListBox")
                        For r = 0 To 1
                            ' Rows 0 and 1 get station numbers 14735 and 14736, the same time
                            ' zone, and elevations 100 and 101.
                            grid(1, r).Value = CStr(14735 + r) : grid(2, r).Value = "UTC-0500" : grid(3, r).Value = CStr(100 + r)
                        Next
                        grid.CurrentCell = grid(0, 0)
                        ' Replace swaps the file of the current row, row 0, for c.dat and keeps
                        ' that row's other cells, as the first expected row shows.
                        Return "Replace..."
                    End Function, d.InDir("c.dat"), "OK", Closing)
            SaveAndOpenBack(d)
            Dim shown As New List(Of String)
            d.Click("StationInfoToolStripMenuItem", Function(f)
                                                         Dim prev = Driver.Find(Of CheckedListBox)(f, "PrevStationsListBox")
                                                         shown.Add(Driver.Find(Of TextBox)(f, "PrevSurfFileBox").Text)
                                                         shown.AddRange(prev.CheckedItems.Cast(Of Object).Select(Function(o) CStr(o)))
                                                         shown.Add(CStr(Driver.Find(Of ComboBox)(f, "MetFileFormatBox").SelectedIndex))
                                                         shown.Add(CStr(Driver.Find(Of RadioButton)(f, "MetricUnitsButton").Checked))
                                                         shown.Add(CStr(Driver.Find(Of RadioButton)(f, "YesStationPressureButton").Checked))
                                                         ' The grid's blank new row is skipped. File names
                                                         ' lose their folder and letter case so only the name
                                                         ' is compared.
                                                         shown.AddRange(Driver.Find(Of DataGridView)(f, "StationListBox").Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow) _
                                                             .Select(Function(r) Path.GetFileName(CStr(r.Cells(0).Value)).ToLower & " " & CStr(r.Cells(1).Value) & " " & CStr(r.Cells(2).Value) & " " & CStr(r.Cells(3).Value)))
                                                         Return "Cancel"
                                                     End Function, Closing)
            ' The second row holds a.dat with 14736 and 101, so the inserted files ended up with
            ' b.dat above a.dat before Replace took b.dat's place.
            Assert.Equal({d.InDir("prev.dat"), "14735", "94725", "4", "True", "True", "c.dat 14735 UTC-0500 100", "a.dat 14736 UTC-0500 101"}, shown)
        End Using
    End Sub

    <Fact>
    Public Sub StationsDeleteKeyRemovesRowsAndABadSurfDatIsRefused()
        Using d = Start()
            ' One file fails on its first line. The other starts like a SURF.DAT header but stops
            ' after one more line, and both must be refused.
            File.WriteAllText(d.InDir("bad.dat"), "NOT A SURF FILE" & vbCrLf)
            File.WriteAllText(d.InDir("short.dat"), "SURF.DAT        2.1" & vbCrLf & "x" & vbCrLf)
            Dim rows As Integer
            d.Click("StationInfoToolStripMenuItem", _
                    Function(f)
                        Driver.Find(Of RadioButton)(f, "YesButton").Checked = True
                        Return "Browse"
                    End Function, d.InDir("bad.dat"), "OK", "OK", "Browse", d.InDir("short.dat"), "OK", "OK", _
                    Function(f)
                        Dim grid = Driver.Find(Of DataGridView)(f, "StationListBox")
                        grid.Rows.Add("x.dat", "1", "UTC-0500", "1")
                        grid.Rows.Add("y.dat", "2", "UTC-0500", "2")
                        grid.ClearSelection()
                        grid.Rows(0).Selected = True
                        ' OnKeyDown is protected on Control, so reflection calls it with NonPublic
                        ' and Instance. Invoke dispatches to the grid's own override as a real
                        ' Delete key press would.
                        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {New KeyEventArgs(Keys.Delete)})
                        ' RowCount includes the grid's blank new row, so the later check for 2
                        ' means one of the two added rows was removed.
                        rows = grid.RowCount
                        ' With both files refused, no previous stations have been loaded.
                        Assert.Equal(0, Driver.Find(Of CheckedListBox)(f, "PrevStationsListBox").Items.Count)
                        Return "Cancel"
                    End Function, Closing)
            Assert.Equal(2, rows)
            ' Index 2 is the first message after the two shown for bad.dat.
            Assert.Contains("is not a valid SURF.DAT file", d.Shown(2))
        End Using
    End Sub

    <Fact>
    Public Sub SequentialRunsPeriodThenStations()
        Using d = Start()
            Dim steps As New List(Of String)
            Dim [next] = Function(button As String) New Func(Of Form, String)(Function(f)
                                                                                 ' Type names are recorded rather than captions, so
                                                                                 ' the check below is not tied to window texts.
                                                                                 steps.Add(f.GetType().Name)
                                                                                 Return button
                                                                             End Function)
            ' One Closing answer per dialog declines its save question as the sequence closes it.
            d.Click("SequentialToolStripMenuItem", [next]("Next"), [next]("Done"), Closing, Closing)
            Assert.Equal({"frmProcOptions", "frmStations"}, steps)
            Assert.True(d.Form.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ExitAsksToSaveAndWritesCalproCfg()
        Using d = Start()
            d.Click("MenuSaveFile", d.InDir("smerge.inp"))
            d.SetText("DataOutputFile", "surf2.dat")
            ' Yes saves the edit into the smerge.inp named by the earlier save before the form
            ' closes.
            d.Click("MenuExitFile", "Yes")
            Assert.True(d.Form.IsDisposed)
            Assert.Contains("! SURFDAT = surf2.dat ", File.ReadAllText(d.InDir("smerge.inp")))
            Assert.Contains("SMERGE_EXE = " & d.InDir("smerge.exe"), File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CALPRO.CFG")))
        End Using
    End Sub

    <Fact>
    Public Sub RunSavesAndWritesTheBatchFile()
        Using d = Start()
            d.RefusesAFolderThatCannotBeMade("RunAppToolStripMenuItem")
            ' Run saves first, answered with the .inp path, and its following message is answered
            ' with OK.
            d.Click("RunAppToolStripMenuItem", d.InDir("smerge.inp"), "OK")
            Assert.Contains("! SURFDAT", File.ReadAllText(d.InDir("smerge.inp")))
            ' The batch line closes the quoted executable path and names the input file after one
            ' space.
            Assert.Contains(d.InDir("smerge.exe") & """ " & d.InDir("smerge.inp"), d.RunBatch("run_smerge.bat", "smerge.exe"))
        End Using
    End Sub

    <Fact>
    Public Sub ViewFileAndViewMapsAndHelpAndAbout()
        ' The trailing "/" is trimmed so GetParent returns the folder above the test folder rather
        ' than the test folder itself.
        Dim calview As String = Path.Combine(Directory.GetParent(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c)).FullName, "Calview")
        Directory.CreateDirectory(calview)
        Try
            ' Seeding WorkDir with "none" lets the later check prove that the maps command rewrote
            ' it with the working folder.
            File.WriteAllText(Path.Combine(calview, "CALVIEW.CFG"), "WorkDir = none" & vbCrLf)
            Using d = Start()
                d.ViewsInTheEditor("ViewFileToolStripMenuItem")
                d.Click("ViewMapsCALVIEWToolStripMenuItem", "OK")
                Assert.StartsWith("WorkDir = " & d.Dir, File.ReadAllText(Path.Combine(calview, "CALVIEW.CFG")))
                d.Click("HelpManualToolStripMenuItem", "OK")
                ' Index 2 counts the messages already raised by the view steps before Help.
                Assert.Contains("can not be found", d.Shown(2))
                d.Click("AboutMenuItem", "OK")
                Assert.Contains("SMERGE", d.Shown(3))
            End Using
        Finally
            ' Finally removes the folder even when an assertion fails, so CALVIEW.CFG does not
            ' linger for later runs.
            Directory.Delete(calview, True)
        End Try
    End Sub
End Class
