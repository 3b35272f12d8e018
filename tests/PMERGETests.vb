Imports System.IO

Public Class PMERGETests

    ''' <summary>No for the save question each dialog asks as its button closes it under Mono (see TERRELTests).</summary>
    Private Const Closing As String = "No"

    ''' <summary>Starts PMERGE's main form: the default instance, whose folder guess its station form asks.</summary>
    Private Shared Function Start() As Driver
        Return New Driver("PMERGE", Function(d) Driver.DefaultForm(GetType(PMERGE.frmMain)))
    End Function

    ''' <summary>Picks the base time zone in the processing options, which a control file needs.</summary>
    Private Shared Sub ChooseTimeZone(ByVal d As Driver, Optional ByVal maxHours As String = Nothing)
        d.Click("ProcessingOptionsToolStripMenuItem", Function(f)
                                                           Driver.Find(Of ComboBox)(f, "TimeZoneBox").SelectedIndex = 49
                                                           If maxHours IsNot Nothing Then Driver.Find(Of TextBox)(f, "MaxHoursAcceptedBox").Text = maxHours
                                                           Return "OK"
                                                       End Function, Closing)
    End Sub

    ''' <summary>Saves as pmerge.inp, starts the program again and opens that file.</summary>
    Private Shared Sub SaveAndOpenBack(ByVal d As Driver)
        d.Click("MenuSaveAsFile", d.InDir("pmerge.inp"))
        d.Restart()
        d.Click("MenuOpenFile", d.InDir("pmerge.inp"))
    End Sub

    ''' <summary>
    ''' Each call after the first menu name answers one dialog in turn: a plain string names a
    ''' button or a path, and a function fills the form and returns the button to press.
    ''' </summary>
    <Fact>
    Public Sub StartShowsCalproCfgAndDefaults()
        ' A fresh start has no file opened, so the title is untitled and every path shown lies in
        ' the test's own directory, with precip.dat as the output name.
        Using d = Start()
            Assert.Equal("Untitled - PMERGE", d.Form.Text)
            Assert.Equal({d.Dir, d.InDir("pmerge.exe"), d.InDir("params.txt"), "precip.dat", "Formatted", "Not Packed"}, _
                {"CurrentDirectory", "ExecutableFile", "ParameterFile", "DataOutputFile", "FileFormattedBox", "FilePackedBox"}.Select(Function(n) d.Text(n)))
        End Using
    End Sub

    <Fact>
    Public Sub BrowseButtonsFillTheirBoxes()
        Using d = Start()
            Dim work As String = d.InDir("work")
            Directory.CreateDirectory(work)
            d.Browse("BrowseFolder", "CurrentDirectory", work)
            d.Browse("BrowseExe", "ExecutableFile", d.InDir("pmerge.exe"))
            d.Browse("BrowsePmt", "ParameterFile", d.InDir("params.txt"))
        End Using
    End Sub

    <Fact>
    Public Sub SaveNeedsATimeZoneThenMainFieldsOpenBack()
        Using d = Start()
            ' Saving before any time zone is picked is refused, and the single "OK" dismisses that
            ' message, which is then the first shown text.
            d.Click("MenuSaveAsFile", "OK")
            Assert.Contains("A time zone must be selected", d.Shown(0))
            ChooseTimeZone(d)
            d.SetText("DataOutputFile", "precip1.dat")
            ' Index 1 of each combo box is the non-default choice, which reads back as Unformatted
            ' and Packed after reopening.
            d.Ctl(Of ComboBox)("FileFormattedBox").SelectedIndex = 1
            d.Ctl(Of ComboBox)("FilePackedBox").SelectedIndex = 1
            SaveAndOpenBack(d)
            ' The max-hours box was never set here, yet the saved control file carries MAXAP = 6.
            Assert.Contains("! MAXAP = 6 !", File.ReadAllText(d.InDir("pmerge.inp")))
            ' After the reopen, the title names the opened file instead of Untitled.
            Assert.EndsWith("pmerge.inp - PMERGE", d.Form.Text)
            Assert.Equal({"precip1.dat", "Unformatted", "Packed"}, {d.Text("DataOutputFile"), d.Text("FileFormattedBox"), d.Text("FilePackedBox")})
        End Using
    End Sub

    <Fact>
    Public Sub NewAsksToSaveEditsThenStartsFromCalproCfg()
        Using d = Start()
            d.SetText("DataOutputFile", "precip1.dat")
            ' After an edit, New asks whether to save, and answering No drops the edit, so the
            ' output file returns to precip.dat.
            d.Click("MenuNewFile", "No")
            Assert.Contains("have been changed", d.Shown(0))
            Assert.Equal("precip.dat", d.Text("DataOutputFile"))
            ' Once a file is opened, Open asks again, and Cancel opens nothing.
            ChooseTimeZone(d)
            d.Click("MenuSaveAsFile", d.InDir("pmerge.inp"))
            d.Click("MenuOpenFile", d.InDir("pmerge.inp"))
            ' Cancel on the save question stops the open, so only the question's text is checked.
            d.Click("MenuOpenFile", "Cancel")
            Assert.Contains("have been changed", d.Shown.Last())
        End Using
    End Sub

    <Fact>
    Public Sub ProcessingOptionsSaveAndOpenBack()
        Using d = Start()
            ' The first function sets dates, end time and max hours but no time zone, so its OK is
            ' refused; "OK" dismisses that message, then the second function picks index 52 and
            ' closes the form.
            d.Click("ProcessingOptionsToolStripMenuItem", Function(f)
                                                               Driver.Find(Of DateTimePicker)(f, "StartDateBox").Value = New Date(2010, 6, 1)
                                                               Driver.Find(Of DateTimePicker)(f, "EndDateBox").Value = New Date(2010, 6, 30)
                                                               Driver.Find(Of NumericUpDown)(f, "EndHourBox").Value = 12
                                                               Driver.Find(Of NumericUpDown)(f, "EndSecBox").Value = 45
                                                               Driver.Find(Of TextBox)(f, "MaxHoursAcceptedBox").Text = "12"
                                                               Return "OK"
                                                           End Function, "OK", _
                    Function(f)
                        Driver.Find(Of ComboBox)(f, "TimeZoneBox").SelectedIndex = 52
                        Return "OK"
                    End Function, Closing)
            Assert.Contains("A time zone must be selected", d.Shown(1))
            SaveAndOpenBack(d)
            Dim shown As String() = Nothing
            ' The values are copied out and Cancel closes the form, so reading them back changes
            ' nothing.
            d.Click("ProcessingOptionsToolStripMenuItem", Function(f)
                                                               shown = {Driver.Find(Of DateTimePicker)(f, "StartDateBox").Value.ToString("yyyyMMdd"), _
                                                                        Driver.Find(Of DateTimePicker)(f, "EndDateBox").Value.ToString("yyyyMMdd"), _
                                                                        CStr(Driver.Find(Of NumericUpDown)(f, "EndHourBox").Value), CStr(Driver.Find(Of NumericUpDown)(f, "EndSecBox").Value), _
                                                                        CStr(Driver.Find(Of ComboBox)(f, "TimeZoneBox").SelectedIndex), Driver.Find(Of TextBox)(f, "MaxHoursAcceptedBox").Text}
                                                               Return "Cancel"
                                                           End Function, Closing)
            ' The dates compare as yyyyMMdd text, so the pickers' time of day plays no part; 52 is
            ' the index chosen before saving.
            Assert.Equal({"20100601", "20100630", "12", "45", "52", "12"}, shown)
        End Using
    End Sub

    <Fact>
    Public Sub StationsWithAPreviousPrecipDatSaveAndOpenBack()
        Using d = Start()
            ChooseTimeZone(d)
            ' "SURF.DAT  " and "PRECIP.DAT" are both ten characters, so swapping the header name
            ' keeps every column of the shared sample in place.
            File.WriteAllText(d.InDir("prev.dat"), SMERGETests.SurfDat.Replace("SURF.DAT  ", "PRECIP.DAT"))
            ' Empty files are enough here because the insert step only takes them by path.
            File.WriteAllText(d.InDir("a.dat"), "")
            File.WriteAllText(d.InDir("b.dat"), "")
            ' Yes plus Browse opens a file dialog answered with prev.dat; the next function ticks
            ' two previous stations and inserts at the first grid cell, answered by two paths
            ' joined with | for the multi-select dialog.
            d.Click("StationInfoToolStripMenuItem", _
                    Function(f)
                        Driver.Find(Of RadioButton)(f, "YesButton").Checked = True
                        Return "Browse"
                    End Function, d.InDir("prev.dat"), _
                    Function(f)
                        Dim prev = Driver.Find(Of CheckedListBox)(f, "PrevStationsListBox")
                        prev.SetItemChecked(0, True)
                        prev.SetItemChecked(1, True)
                        Driver.Find(Of DataGridView)(f, "StationListBox").CurrentCell = Driver.Find(Of DataGridView)(f, "StationListBox")(0, 0)
                        Return "Insert file(s)..."
                    End Function, d.InDir("a.dat") & "|" & d.InDir("b.dat"), _
                    Function(f)
                        Dim grid = Driver.Find(Of DataGridView)(f, "StationListBox")
                        For r = 0 To 1
                            ' Rows 0 and 1 get the IDs 412797 and 412798 and the same UTC offset,
                            ' so each row is complete before one is deleted.
                            grid(1, r).Value = CStr(412797 + r) : grid(2, r).Value = "UTC-0500"
                        Next
                        grid.ClearSelection()
                        grid.Rows(0).Selected = True
                        ' OnKeyDown is protected, so reflection is how the grid gets a Delete key;
                        ' with row 0 selected, that row goes and one row is left.
                        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {New KeyEventArgs(Keys.Delete)})
                        Return "OK"
                    End Function, Closing)
            SaveAndOpenBack(d)
            Dim shown As New List(Of String)
            d.Click("StationInfoToolStripMenuItem", Function(f)
                                                         shown.Add(Driver.Find(Of TextBox)(f, "PrevSurfFileBox").Text)
                                                         shown.AddRange(Driver.Find(Of CheckedListBox)(f, "PrevStationsListBox").CheckedItems.Cast(Of Object).Select(Function(o) CStr(o)))
                                                         ' The new-row placeholder is skipped, and each path
                                                         ' is cut to its file name in lower case, so the
                                                         ' check does not depend on the directory or on the
                                                         ' case the dialog returned.
                                                         shown.AddRange(Driver.Find(Of DataGridView)(f, "StationListBox").Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow) _
                                                             .Select(Function(r) Path.GetFileName(CStr(r.Cells(0).Value)).ToLower & " " & CStr(r.Cells(1).Value) & " " & CStr(r.Cells(2).Value)))
                                                         Return "Cancel"
                                                     End Function, Closing)
            ' The surviving row is a.dat with 412798, so the deleted first row held the other
            ' file; the two ticked stations come back as 14735 and 94725.
            Assert.Equal({d.InDir("prev.dat"), "14735", "94725", "a.dat 412798 UTC-0500"}, shown)
        End Using
    End Sub

    <Fact>
    Public Sub SequentialRunsPeriodThenStations()
        Using d = Start()
            Dim steps As New List(Of String)
            ' The first sequential form gets a time zone and Next, while the second is only
            ' recorded and ended with Terminate; the two Closing answers cover the save question
            ' each form asks.
            d.Click("SequentialToolStripMenuItem", Function(f)
                                                        steps.Add(f.Text)
                                                        Driver.Find(Of ComboBox)(f, "TimeZoneBox").SelectedIndex = 49
                                                        Return "Next"
                                                    End Function, Function(f)
                                                                      steps.Add(f.Text)
                                                                      Return "Terminate"
                                                                  End Function, Closing, Closing)
            Assert.Equal("Precipitation Stations", steps(1))
            ' After Terminate the main form is enabled again, so the sequence does not leave it
            ' locked.
            Assert.True(d.Form.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ExitAsksToSaveAndWritesCalproCfg()
        Using d = Start()
            ChooseTimeZone(d)
            ' Save on an untitled file asks for a path, which becomes the file the later exit
            ' writes to.
            d.Click("MenuSaveFile", d.InDir("pmerge.inp"))
            d.SetText("DataOutputFile", "precip2.dat")
            ' Yes saves the pending edit to that same file without another dialog, then closes the
            ' form.
            d.Click("MenuExitFile", "Yes")
            Assert.True(d.Form.IsDisposed)
            Assert.Contains("precip2.dat", File.ReadAllText(d.InDir("pmerge.inp")))
            ' The exit also writes CALPRO.CFG in the test assembly's folder, recording the
            ' executable path.
            Assert.Contains("PMERGE_EXE = " & d.InDir("pmerge.exe"), File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CALPRO.CFG")))
        End Using
    End Sub

    <Fact>
    Public Sub RunSavesAndWritesTheBatchFile()
        Using d = Start()
            ChooseTimeZone(d)
            d.RefusesAFolderThatCannotBeMade("RunAppToolStripMenuItem")
            ' Run asks for a save path and then shows a message answered with OK, and the saved
            ' file must hold the PRECDAT section.
            d.Click("RunAppToolStripMenuItem", d.InDir("pmerge.inp"), "OK")
            Assert.Contains("! PRECDAT", File.ReadAllText(d.InDir("pmerge.inp")))
            ' The batch command puts the executable path in quotes and passes the control file
            ' after it.
            Assert.Contains(d.InDir("pmerge.exe") & """ " & d.InDir("pmerge.inp"), d.RunBatch("run_pmerge.bat", "pmerge.exe"))
        End Using
    End Sub

    <Fact>
    Public Sub ViewFileHelpAndAbout()
        Using d = Start()
            d.ViewsInTheEditor("ViewFileToolStripMenuItem")
            ' No manual exists in the test folder, so Help shows the not-found message, and About
            ' shows the program name and its version line.
            d.Click("HelpManualToolStripMenuItem", "OK")
            Assert.Contains("can not be found", d.Shown(1))
            d.Click("AboutMenuItem", "OK")
            Assert.Contains("PMERGE", d.Shown(2))
            Assert.Contains("Version 1.4, Level March 23, 2011", d.Shown(2))
        End Using
    End Sub
End Class
