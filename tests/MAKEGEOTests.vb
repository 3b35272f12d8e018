Imports System.IO

''' <summary>
''' Tests of MAKEGEO's main form and its option dialogs, run through Driver. Each test starts the
''' program with a fresh working folder, clicks menu items with queued answers for the dialogs they
''' open, and then checks the boxes, the saved files or the recorded dialog texts.
''' </summary>
Public Class MAKEGEOTests

    ''' <summary>No for the save question each dialog asks as its button closes it under Mono (see TERRELTests).</summary>
    Private Const Closing As String = "No"

    ''' <summary>Starts MAKEGEO's main form: the default instance, which the grid settings step shows again.</summary>
    Private Shared Function Start() As Driver
        ' Restart disposes the form and calls this again. My.Forms then gives a new default
        ' instance, because its property makes one whenever the old one has been disposed, so each
        ' start begins with fresh fields.
        Return New Driver("MAKEGEO", Function(d) Driver.DefaultForm(GetType(MAKEGEO.frmMain)))
    End Function

    ''' <summary>Saves as makegeo.inp, starts the program again and opens that file.</summary>
    Private Shared Sub SaveAndOpenBack(ByVal d As Driver)
        ' The form is still untitled, so Save As opens a file dialog, and the path answers it.
        d.Click("MenuSaveAsFile", d.InDir("makegeo.inp"))
        ' Restart drops the form without a save prompt. The new form has no edits, so Open asks
        ' nothing before its file dialog and one answer is enough.
        d.Restart()
        d.Click("MenuOpenFile", d.InDir("makegeo.inp"))
    End Sub

    ''' <summary>Opens a dialog from its menu item, lets fill set it up, and presses its button.</summary>
    Private Shared Sub Edit(ByVal d As Driver, ByVal menuItem As String, ByVal fill As Action(Of Form), Optional ByVal button As String = "OK")
        ' The function answers the dialog on a timer tick inside its modal loop and gives the
        ' caption to press. Closing then answers the save question the dialog asks as it closes,
        ' so it is queued for a Cancel pass as well.
        d.Click(menuItem, Function(f)
                              fill(f)
                              Return button
                          End Function, Closing)
    End Sub

    ''' <summary>The given cells of a dialog's grid as text ("column,row" pairs).</summary>
    Private Shared Function Cells(ByVal f As Form, ByVal grid As String, ByVal ParamArray at() As Integer) As String()
        Dim table = Driver.Find(Of DataGridView)(f, grid)
        ' at holds (column, row) pairs, read with the grid's column-first indexer, and at.Length \
        ' 2 counts the pairs. For example, {0,1, 7,0, 0,0} gives three values: column 0 row 1,
        ' column 7 row 0, then column 0 row 0. An odd last number is ignored.
        Return Enumerable.Range(0, at.Length \ 2).Select(Function(k) CStr(table(at(2 * k), at(2 * k + 1)).Value)).ToArray()
    End Function

    <Fact>
    Public Sub StartShowsCalproCfgAndDefaults()
        Using d = Start()
            Assert.Equal("Untitled - MAKEGEO", d.Form.Text)
            ' The first three values come from CALPRO.CFG as Driver writes it (WorkDir,
            ' MAKEGEO_EXE, MAKEGEO_PARAM); the other three are the form's own defaults.
            Assert.Equal({d.Dir, d.InDir("makegeo.exe"), d.InDir("params.txt"), "geo.dat", "qaluse.grd", "makegeo.lst"}, _
                {"CurrentDirectory", "ExecutableFile", "ParameterFile", "DataOutputFileBox", "PlotFileBox", "ListOutputFile"}.Select(Function(n) d.Text(n)))
            ' The snow file box stays disabled until the snow grid's Yes button is checked, as the
            ' next test shows.
            Assert.False(d.Ctl(Of TextBox)("SnowFileBox").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub BrowseButtonsFillTheirBoxes()
        Using d = Start()
            Dim work As String = d.InDir("work")
            ' The folder is made first, so the folder dialog's answer names a folder that exists.
            Directory.CreateDirectory(work)
            d.Browse("BrowseFolder", "CurrentDirectory", work)
            d.Browse("BrowseExe", "ExecutableFile", d.InDir("makegeo.exe"))
            d.Browse("BrowsePmt", "ParameterFile", d.InDir("params.txt"))
            d.Ctl(Of RadioButton)("SnowGridYesButton").Checked = True
            Assert.True(d.Ctl(Of TextBox)("SnowFileBox").Enabled)
            ' edit.sh serves here only as an existing file in Dir for the snow file dialog.
            d.Browse("SnowFileBrowse", "SnowFileBox", d.InDir("edit.sh"))
        End Using
    End Sub

    <Fact>
    Public Sub MainFieldsSaveWithTheGridFileAndOpenBack()
        Using d = Start()
            ' The empty file gives the snow box a path that exists.
            File.WriteAllText(d.InDir("snow.dat"), "")
            d.SetText("DataOutputFileBox", "geo1km.dat")
            d.Ctl(Of RadioButton)("SnowGridYesButton").Checked = True
            d.SetText("SnowFileBox", d.InDir("snow.dat"))
            SaveAndOpenBack(d)
            ' Saving also writes ProjectGrid.cmn in Dir, beside makegeo.inp.
            Assert.True(File.Exists(d.InDir("ProjectGrid.cmn")))
            Assert.EndsWith("makegeo.inp - MAKEGEO", d.Form.Text)
            Assert.Equal({"geo1km.dat", d.InDir("snow.dat")}, {d.Text("DataOutputFileBox"), d.Text("SnowFileBox")})
            Assert.True(d.Ctl(Of RadioButton)("SnowGridYesButton").Checked)
        End Using
    End Sub

    <Fact>
    Public Sub NewAsksToSaveEditsThenStartsFromCalproCfg()
        Using d = Start()
            d.SetText("DataOutputFileBox", "geo1km.dat")
            ' "No" answers the prompt about the changed fields, so New drops the edit and refills
            ' the boxes; Shown(0) is that prompt's text.
            d.Click("MenuNewFile", "No")
            Assert.Contains("have been changed", d.Shown(0))
            Assert.Equal("geo.dat", d.Text("DataOutputFileBox"))
            ' Open asks too, and Cancel keeps the edit and opens nothing.
            d.SetText("DataOutputFileBox", "geo2.dat")
            ' Only Cancel is queued. If Open went on to its file dialog, that dialog would find no
            ' answer, and Act would fail on the UNEXPECTED entry.
            d.Click("MenuOpenFile", "Cancel")
            Assert.Contains("have been changed", d.Shown(1))
            Assert.Equal("geo2.dat", d.Text("DataOutputFileBox"))
        End Using
    End Sub

    <Fact>
    Public Sub GridSettingsSaveAndOpenBack()
        Using d = Start()
            Edit(d, "GridSettingsToolStripMenuItem", Sub(f)
                                                          Driver.Find(Of ComboBox)(f, "ProjectionTypeList").SelectedIndex = 6
                                                          Driver.Find(Of ComboBox)(f, "DatumCodeBox").Text = "WGS-84"
                                                          Driver.Find(Of TextBox)(f, "LAZALat0Box").Text = "45"
                                                          Driver.Find(Of ComboBox)(f, "LAZALat0NSBox").Text = "S"
                                                          Driver.Find(Of TextBox)(f, "LAZALon0Box").Text = "100"
                                                          Driver.Find(Of ComboBox)(f, "LAZALon0EWBox").Text = "W"
                                                          Driver.Find(Of TextBox)(f, "LAZAFalseEastingBox").Text = "5"
                                                      End Sub)
            SaveAndOpenBack(d)
            ' shown stays Nothing until the answer function runs on a tick inside the dialog.
            ' Click returns only after the dialog has closed, so shown is filled by the time the
            ' assert runs.
            Dim shown As String() = Nothing
            Edit(d, "GridSettingsToolStripMenuItem", Sub(f) shown = {"LAZALat0Box", "LAZALat0NSBox", "LAZALon0Box", "LAZALon0EWBox", "LAZAFalseEastingBox"} _
                                                          .Select(Function(n) f.Controls.Find(n, True).Single().Text).ToArray(), "Cancel")
            Assert.Equal({"45", "S", "100", "W", "5"}, shown)
        End Using
    End Sub

    <Fact>
    Public Sub ProcessingOptionsSaveAndOpenBack()
        Using d = Start()
            File.WriteAllText(d.InDir("lu2.dat"), "")
            Edit(d, "ProcessingOptionsToolStripMenuItem", Sub(f)
                                                               Driver.Find(Of RadioButton)(f, "YesLu2Button").Checked = True
                                                               Driver.Find(Of TextBox)(f, "Lu2FileBox").Text = d.InDir("lu2.dat")
                                                               Driver.Find(Of TextBox)(f, "ICellBox").Text = "4"
                                                               Driver.Find(Of TextBox)(f, "JCellBox").Text = "7"
                                                               Driver.Find(Of CheckBox)(f, "ErrorCheckerEnabled").Checked = False
                                                           End Sub)
            SaveAndOpenBack(d)
            Dim shown As String() = Nothing
            Edit(d, "ProcessingOptionsToolStripMenuItem", Sub(f) shown = {CStr(Driver.Find(Of RadioButton)(f, "YesLu2Button").Checked), _
                Driver.Find(Of TextBox)(f, "Lu2FileBox").Text, Driver.Find(Of TextBox)(f, "ICellBox").Text, Driver.Find(Of TextBox)(f, "JCellBox").Text}, "Cancel")
            ' The radio button's Checked is read back as text, so it compares as "True".
            Assert.Equal({"True", d.InDir("lu2.dat"), "4", "7"}, shown)
        End Using
    End Sub

    <Fact>
    Public Sub LandUseOptionsWithASplitCategorySaveAndOpenBack()
        Using d = Start()
            Edit(d, "LandUseOptionsToolStripMenuItem", Sub(f)
                                                            Driver.Find(Of DataGridView)(f, "OutputLUTable")(0, 0).Value = "11"
                                                            Driver.Find(Of DataGridView)(f, "InputLUTable")(1, 0).Value = "0.7"
                                                            Driver.Find(Of DataGridView)(f, "WaterLUTable")(0, 0).Value = "50"
                                                            Driver.Find(Of TextBox)(f, "MinFracOfCellBox").Text = "0.4"
                                                            Driver.Find(Of TextBox)(f, "LUDataNotFoundBox").Text = "51"
                                                            Driver.Find(Of TextBox)(f, "MinThresholdBox").Text = "0.9"
                                                            Driver.Find(Of TextBox)(f, "WaterLUMinBox").Text = "51"
                                                            Driver.Find(Of Button)(f, "UpdateSplitLUButton").PerformClick()
                                                            Dim split = Driver.Find(Of DataGridView)(f, "SplitLUTable")
                                                            split(0, 0).Value = "30"
                                                            split(1, 0).Value = "40"
                                                            split(2, 0).Value = "60"
                                                        End Sub)
            SaveAndOpenBack(d)
            ' The split table's column j receives for input category j - 1 (IDs 11 and 12 here),
            ' and it is written with snow processing off too.
            Dim saved As String = File.ReadAllText(d.InDir("makegeo.inp"))
            Assert.Contains("! NSPLIT = 1 ", saved)
            Assert.Contains("! XSPLIT =    30,        11,       40  !", saved)
            Assert.Contains("! XSPLIT =    30,        12,       60  !", saved)
            ' Splitting on the marker gives one more piece than there are markers, so three pieces
            ' minus one proves exactly two XSPLIT lines, one per input category.
            Assert.Equal(2, saved.Split({"! XSPLIT"}, StringSplitOptions.None).Length - 1)
            Dim shown As String() = Nothing
            Edit(d, "LandUseOptionsToolStripMenuItem", Sub(f) shown = Cells(f, "OutputLUTable", 0, 0).Concat(Cells(f, "InputLUTable", 1, 0)) _
                .Concat(Cells(f, "WaterLUTable", 0, 0)).Concat(Cells(f, "SplitLUTable", 0, 0, 1, 0, 2, 0, 3, 0)) _
                .Concat({"MinFracOfCellBox", "LUDataNotFoundBox", "MinThresholdBox", "WaterLUMinBox"}.Select(Function(n) f.Controls.Find(n, True).Single().Text)).ToArray(), "Cancel")
            ' Eleven values in all: one from each of the three tables, four from the split row
            ' (column 3 was never set and reads back as "0.0"), then the four boxes.
            Assert.Equal({"11", "0.7", "50", "30", "40", "60", "0.0", "0.4", "51", "0.9", "51"}, shown)
        End Using
    End Sub

    <Fact>
    Public Sub OnlyTheFileColumnRefusesAValueAlreadyInTheList()
        Using d = Start()
            Dim shown As New List(Of String)
            ' The cells are edited as the user types into them, after the dialog's first tick, so
            ' that the refusal's message box is answered; then Cancel closes the dialog.
            d.Click("LandUseOptionsToolStripMenuItem", Function(f)
                                                            ' BeginInvoke posts the edits to run after this
                                                            ' answer returns. The tick therefore ends, and the
                                                            ' timer can answer the refusal's message box with
                                                            ' the next queued answer, "OK".
                                                            f.BeginInvoke(New MethodInvoker(Sub()
                                                                                                Dim table = Driver.Find(Of DataGridView)(f, "InputLUTable")
                                                                                                For Each col In {7, 0}
                                                                                                    ' Row 1's column-0 value is typed into row 0, first
                                                                                                    ' in column 7 and then in column 0.
                                                                                                    table.CurrentCell = table(col, 0)
                                                                                                    table.BeginEdit(True)
                                                                                                    table.EditingControl.Text = CStr(table(0, 1).Value)
                                                                                                    table.EndEdit()
                                                                                                    ' CancelEdit leaves no edit open, even when the edit
                                                                                                    ' was refused and EndEdit left the cell editing, so
                                                                                                    ' the next cell can be made current.
                                                                                                    table.CancelEdit()
                                                                                                Next
                                                                                                ' The values read are column 0 row 1, column 7 row
                                                                                                ' 0, then column 0 row 0.
                                                                                                shown.AddRange(Cells(f, "InputLUTable", 0, 1, 7, 0, 0, 0))
                                                                                                Driver.Find(Of Button)(f, "ButtonCancel").PerformClick()
                                                                                            End Sub))
                                                            ' Nothing tells Driver that the function closed the
                                                            ' dialog itself, so no button is pressed and
                                                            ' Shown(0) gets the dialog's text.
                                                            Return Nothing
                                                        End Function, "OK", Closing)
            ' Column 7 took the duplicate; column 0 refused it and kept its own value.
            Assert.Equal(shown(0), shown(1))
            Assert.NotEqual(shown(0), shown(2))
            ' Shown(1) is the refusal, answered by "OK"; the save question answered by Closing
            ' comes after it.
            Assert.Contains("is already in the list", d.Shown(1))
        End Using
    End Sub

    <Fact>
    Public Sub SnowOptionsSaveAndOpenBack()
        Using d = Start()
            File.WriteAllText(d.InDir("snow.dat"), "")
            d.Ctl(Of RadioButton)("SnowGridYesButton").Checked = True
            d.SetText("SnowFileBox", d.InDir("snow.dat"))
            Edit(d, "SnowOptionsToolStripMenuItem", Sub(f)
                                                         Driver.Find(Of DataGridView)(f, "SnowCoveredLUTable")(2, 0).Value = "0.5"
                                                         Driver.Find(Of DataGridView)(f, "SnowAgeAdjustTable")(1, 0).Value = "0.3"
                                                         Driver.Find(Of DateTimePicker)(f, "StartDateBox").Value = New Date(2008, 1, 10)
                                                         Driver.Find(Of DateTimePicker)(f, "EndDateBox").Value = New Date(2008, 2, 20)
                                                         Driver.Find(Of TextBox)(f, "HeightScaleBox").Text = "12.0"
                                                         Driver.Find(Of TextBox)(f, "MinSnowDepthBox").Text = "0.02"
                                                     End Sub)
            SaveAndOpenBack(d)
            Dim shown As String() = Nothing
            ' The pickers' values are formatted as year, month and day digits, so the compare
            ' ignores the time of day and the culture.
            Edit(d, "SnowOptionsToolStripMenuItem", Sub(f) shown = Cells(f, "SnowCoveredLUTable", 2, 0).Concat(Cells(f, "SnowAgeAdjustTable", 1, 0)) _
                .Concat({Driver.Find(Of DateTimePicker)(f, "StartDateBox").Value.ToString("yyyyMMdd"), Driver.Find(Of DateTimePicker)(f, "EndDateBox").Value.ToString("yyyyMMdd")}) _
                .Concat({"HeightScaleBox", "MinSnowDepthBox"}.Select(Function(n) f.Controls.Find(n, True).Single().Text)).ToArray(), "Cancel")
            Assert.Equal({"0.5", "0.3", "20080110", "20080220", "12.0", "0.02"}, shown)
        End Using
    End Sub

    <Fact>
    Public Sub SequentialRunsGridProcessingLandUseThenSnow()
        Using d = Start()
            For Each f In {"snow.dat", "terrel.dat", "lu.dat"}
                File.WriteAllText(d.InDir(f), "")
            Next
            d.Ctl(Of RadioButton)("SnowGridYesButton").Checked = True
            d.SetText("SnowFileBox", d.InDir("snow.dat"))
            Dim steps As New List(Of String)
            ' Each step's answer records the dialog's type name, sets the datum code where the
            ' dialog has that box, and gives the button to press.
            Dim [next] = Function(button As String) New Func(Of Form, String)(Function(f)
                                                                                 steps.Add(f.GetType().Name)
                                                                                 If f.Controls.Find("DatumCodeBox", True).Any() Then Driver.Find(Of ComboBox)(f, "DatumCodeBox").Text = "WGS-84"
                                                                                 Return button
                                                                             End Function)
            ' The queue holds all four step answers before the four Closing answers, so the save
            ' questions are expected only after Done, one for each step dialog.
            d.Click("SequentialToolStripMenuItem", [next]("Next"), [next]("Next"), [next]("Next"), [next]("Done"), Closing, Closing, Closing, Closing)
            Assert.Equal({"frmGridSettings", "frmProcOptions", "frmLandUseOptions", "frmSnowOptions"}, steps)
            ' After the last step, the main form is enabled again.
            Assert.True(d.Form.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ExitAsksToSaveTheEditsAndYesSavesThem()
        Using d = Start()
            d.SetText("DataOutputFileBox", "geo2km.dat")
            ' A cancelled save dialog keeps the program open.
            d.Click("MenuExitFile", "Yes", "Cancel")
            Assert.False(d.Form.IsDisposed)
            ' The form is still untitled, so Save opens a file dialog, and the path answers it.
            d.Click("MenuSaveFile", d.InDir("makegeo.inp"))
            d.SetText("DataOutputFileBox", "geo1km.dat")
            ' The form now has a file, so Yes saves without a dialog and one answer is enough.
            d.Click("MenuExitFile", "Yes")
            Assert.True(d.Form.IsDisposed)
            Assert.Contains("! GEODAT  = geo1km.dat ", File.ReadAllText(d.InDir("makegeo.inp")))
        End Using
    End Sub

    <Fact>
    Public Sub RunSavesAndWritesTheBatchFile()
        Using d = Start()
            ' Sets the working folder under params.txt, which is a file, expects the refusal, and
            ' then sets it back to Dir.
            d.RefusesAFolderThatCannotBeMade("RunAppToolStripMenuItem")
            ' The untitled input is first saved through a file dialog answered with makegeo.inp;
            ' "OK" answers the message that follows.
            d.Click("RunAppToolStripMenuItem", d.InDir("makegeo.inp"), "OK")
            Assert.Contains("! GEODAT", File.ReadAllText(d.InDir("makegeo.inp")))
            ' The batch calls the processor with the saved input file as its argument.
            Assert.Contains(d.InDir("makegeo.exe") & """ " & d.InDir("makegeo.inp"), d.RunBatch("run_makegeo.bat", "makegeo.exe"))
        End Using
    End Sub

    <Fact>
    Public Sub ViewAndEditFile()
        Using d = Start()
            ' params.txt answers the open dialog, "Yes" answers the question that follows, and
            ' edit.sh answers a second file dialog.
            d.Click("ViewFileToolStripMenuItem", d.InDir("params.txt"), "Yes", d.InDir("edit.sh"))
            Driver.WaitFor(d.InDir("edited.txt"))
            ' The file is deleted so that the edit step's WaitFor waits for a new file instead of
            ' returning at once on this one.
            File.Delete(d.InDir("edited.txt"))
            d.ViewsInTheEditor("EditFileToolStripMenuItem")
        End Using
    End Sub

    <Fact>
    Public Sub ViewMapsPointsCalviewAtTheWorkingFolder()
        ' BaseDirectory ends with a separator, and GetParent of such a path gives that same
        ' folder. Trimming the separator first gives the real parent, where Calview is made beside
        ' the test folder.
        Dim calview As String = Path.Combine(Directory.GetParent(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c)).FullName, "Calview")
        Directory.CreateDirectory(calview)
        Try
            ' WorkDir starts as none, so the assert below shows that the line was rewritten.
            File.WriteAllText(Path.Combine(calview, "CALVIEW.CFG"), "WorkDir = none" & vbCrLf)
            Using d = Start()
                d.Click("ViewMapsCALVIEWToolStripMenuItem", "OK")
                ' "OK" answers a message that names CALVIEW.EXE.
                Assert.Contains("CALVIEW.EXE", d.Shown(0))
                Assert.StartsWith("WorkDir = " & d.Dir, File.ReadAllText(Path.Combine(calview, "CALVIEW.CFG")))
            End Using
        Finally
            ' The folder lies outside Dir, which Driver's Dispose removes, so it is deleted here,
            ' even when an assert fails.
            Directory.Delete(calview, True)
        End Try
    End Sub

    <Fact>
    Public Sub HelpAndAbout()
        Using d = Start()
            d.Click("HelpManualToolStripMenuItem", "OK")
            ' The manual is not found, and the message says so.
            Assert.Contains("can not be found", d.Shown(0))
            d.Click("AboutMenuItem", "OK")
            ' About is a form, not a message box, so its Shown entry is its title and its label
            ' texts, which include MAKEGEO.
            Assert.Contains("MAKEGEO", d.Shown(1))
        End Using
    End Sub
End Class
