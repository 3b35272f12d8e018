Imports System.IO

''' <summary>
''' Each test starts the program's main form through Driver, works its menus and dialogs by control
''' name, and then checks what the form, a reopened dialog or a saved file holds.
''' </summary>
Public Class TERRELTests

    ''' <summary>Starts TERREL's main form: the default instance, which its wizard forms show again.</summary>
    Private Shared Function Start() As Driver
        ' DefaultForm builds the form from the frmMain type and does not call New, so the instance
        ' under test is the one the wizard steps return to when they hide or close.
        Return New Driver("TERREL", Function(d) Driver.DefaultForm(GetType(TERREL.frmMain)))
    End Function

    ''' <summary>
    ''' The answer to the question that a dialog's closing handler asks when its OK, Cancel or Done
    ''' closes it: under Mono that close counts as the user's (Windows gives it no reason), so it
    ''' asks whether to save, and No keeps what the button did.
    ''' </summary>
    Private Const Closing As String = "No"

    ''' <summary>Saves as terrel.inp, starts the program again and opens that file.</summary>
    Private Shared Sub SaveAndOpenBack(ByVal d As Driver, Optional ByVal terrainFiles As Boolean = False)
        ' The file chooser opened by Save As is answered with the path. The Restart that follows
        ' throws away the form in memory, so every value checked after Open has to come from the
        ' saved file.
        d.Click("MenuSaveAsFile", d.InDir("terrel.inp"))
        d.Restart()
        If terrainFiles Then
            ' With at least one terrain file listed, Open reports nothing, so the file path is its
            ' only answer.
            d.Click("MenuOpenFile", d.InDir("terrel.inp"))
        Else
            ' With no terrain file listed, the file holds one blank terrain entry, which Open reports.
            d.Click("MenuOpenFile", d.InDir("terrel.inp"), "OK")
        End If
    End Sub

    ''' <summary>
    ''' Answer for the grid settings dialog: a datum code (from the continent and datum lists: both
    ''' global datums share their region), TTM with its scale factor and an empty UTM zone (a
    ''' projection not chosen), then the button.
    ''' </summary>
    Private Shared Function TTMGrid(ByVal button As String) As Func(Of Form, String)
        ' The answer fills the dialog's controls directly and returns the name of the button for
        ' Driver to press. The same answer therefore serves OK in the single dialog and Next in
        ' sequential mode.
        Return Function(f)
                   Driver.Find(Of ComboBox)(f, "ProjectionTypeList").SelectedIndex = 3
                   ' The continent is chosen before the datum, so that the datum list holds the
                   ' global entries when SelectedItem is set to the full datum name.
                   Driver.Find(Of ComboBox)(f, "ContinentBox").SelectedItem = "GLOBAL"
                   Driver.Find(Of ComboBox)(f, "ElGeBox").SelectedItem = "World Geodetic System 1984"
                   Driver.Find(Of TextBox)(f, "UTMZoneBox").Text = ""
                   Driver.Find(Of TextBox)(f, "TTMLat0Box").Text = "45"
                   Driver.Find(Of ComboBox)(f, "TTMLat0NSBox").Text = "S"
                   Driver.Find(Of TextBox)(f, "TTMLon0Box").Text = "100"
                   Driver.Find(Of ComboBox)(f, "TTMLon0EWBox").Text = "W"
                   ' Later tests read this scale factor back from the reopened dialog, and they
                   ' read NX back from a saved file as "! NX = 10 !".
                   Driver.Find(Of TextBox)(f, "TTMScalingFactorBox").Text = "0.9996"
                   Driver.Find(Of TextBox)(f, "NxBox").Text = "10"
                   Return button
               End Function
    End Function

    <Fact>
    Public Sub StartShowsCalproCfgAndDefaults()
        Using d = Start()
            Assert.Equal("Untitled - TERREL", d.Form.Text)
            ' The expected paths are built from d.Dir and d.InDir, so the defaults from the
            ' configuration point into the folder Driver runs the program in. The output names are
            ' compared as bare file names.
            Assert.Equal({d.Dir, d.InDir("terrel.exe"), d.InDir("params.txt"), "terrel.lst", "terrel.dat", "qaterr.grd", "terrel.sav"}, _
                {"CurrentDirectory", "ExecutableFile", "ParameterFile", "ListOutputFile", "DataOutputFile", "GriddedPlotFileBox", "ContFileBox"}.Select(Function(n) d.Text(n)))
        End Using
    End Sub

    <Fact>
    Public Sub BrowseButtonsFillTheirBoxes()
        Using d = Start()
            Dim work As String = d.InDir("work")
            ' The folder has to exist before it can be returned by the folder chooser that
            ' BrowseFolder opens.
            Directory.CreateDirectory(work)
            ' Each Browse call names the button, the box it fills and the path that answers its
            ' chooser.
            d.Browse("BrowseFolder", "CurrentDirectory", work)
            d.Browse("BrowseExe", "ExecutableFile", d.InDir("terrel.exe"))
            d.Browse("BrowsePmt", "ParameterFile", d.InDir("params.txt"))
        End Using
    End Sub

    <Fact>
    Public Sub MainFieldsSaveAsWithTheGridFileAndOpenBack()
        Using d = Start()
            d.SetText("DataOutputFile", "out.dat")
            d.SetText("GriddedPlotFileBox", "plot.grd")
            ' Both Yes buttons are set on the main form only, with no dialog opened, so the saved
            ' file must carry these choices by itself.
            d.Ctl(Of RadioButton)("ProcessCoastLineYesButton").Checked = True
            d.Ctl(Of RadioButton)("DiscretePtsYesButton").Checked = True
            SaveAndOpenBack(d)
            Assert.EndsWith("terrel.inp - TERREL", d.Form.Text)
            ' Saving writes ProjectGrid.cmn beside the input file even though this test never
            ' opened the grid settings.
            Assert.True(File.Exists(d.InDir("ProjectGrid.cmn")))
            Assert.Equal({"out.dat", "plot.grd"}, {d.Text("DataOutputFile"), d.Text("GriddedPlotFileBox")})
            Assert.True(d.Ctl(Of RadioButton)("ProcessCoastLineYesButton").Checked)
            Assert.True(d.Ctl(Of RadioButton)("DiscretePtsYesButton").Checked)
        End Using
    End Sub

    <Fact>
    Public Sub GridSettingsKeepTheTTMScaleThroughSaveAndOpen()
        Using d = Start()
            ' The grid dialog is filled and closed with OK before the first save, so the TTM
            ' values must survive being written out and read back.
            d.Click("GridSettingsToolStripMenuItem", TTMGrid("OK"), Closing)
            SaveAndOpenBack(d)
            Dim shown As New List(Of String)
            ' Driver.Read appends one entry per named control to shown, in the order given, and
            ' then presses Cancel so the reopened values are left as they were.
            d.Click("GridSettingsToolStripMenuItem", Driver.Read(shown, "Cancel", "DatumCodeBox", "TTMLat0Box", "TTMLat0NSBox", "TTMLon0Box", "TTMLon0EWBox", "TTMScalingFactorBox", "NxBox"), Closing)
            ' The datum was chosen by its long name, and the dialog itself shows the short code
            ' WGS-84 in DatumCodeBox.
            Assert.Equal({"WGS-84", "45", "S", "100", "W", "0.9996", "10"}, shown)
        End Using
    End Sub

    <Fact>
    Public Sub GridSettingsLoadParametersFromAnExistingGrid()
        Using d = Start()
            ' Three filler lines come first, then keyed lines in the "! KEY = value !" form for
            ' the projection, UTM zone, datum and NX. The test checks that the last three reach
            ' the dialog's boxes.
            File.WriteAllText(d.InDir("old.cmn"), "-" & vbCrLf & "-" & vbCrLf & "-" & vbCrLf & "! IMAP = UTM !" & vbCrLf & _
                "! IUTMZN = 33 !" & vbCrLf & "! DATUM = EUR-M !" & vbCrLf & "! NX = 44 !" & vbCrLf)
            Dim shown As New List(Of String)
            ' Answers are used in the order the click raises its questions: the choice to load
            ' from an existing grid, the .cmn path, the OK that follows, then Closing.
            d.Click("GridSettingsToolStripMenuItem", "Load parameters from an existing grid", d.InDir("old.cmn"), "OK", Closing)
            d.Click("GridSettingsToolStripMenuItem", Driver.Read(shown, "Cancel", "UTMZoneBox", "DatumCodeBox", "NxBox"), Closing)
            ' The expected values 33, EUR-M and 44 are exactly the IUTMZN, DATUM and NX values
            ' written into old.cmn above.
            Assert.Equal({"33", "EUR-M", "44"}, shown)
        End Using
    End Sub
    <Fact>
    Public Sub InputDataFilesListTheTerrainTypesAndTakeSeveralFiles()
        Using d = Start()
            File.WriteAllText(d.InDir("a.dem"), "")
            File.WriteAllText(d.InDir("b.dem"), "")
            Dim types As New List(Of String)
            ' Browse with no cell selected asks for a format first, as with an empty format cell.
            d.Click("InputDataFilesToolStripMenuItem", Function(f)
                                                            ' With the selection cleared there is no format cell
                                                            ' for Browse to read. That is why an OK answers its
                                                            ' message and Cancel then closes the dialog.
                                                            Driver.Find(Of DataGridView)(f, "DataFilesTable").ClearSelection()
                                                            Return "Browse"
                                                        End Function, "OK", "Cancel", Closing)
            Assert.Contains("file format first", d.Shown(1))
            d.Click("InputDataFilesToolStripMenuItem", Function(f)
                                                            Dim table = Driver.Find(Of DataGridView)(f, "DataFilesTable")
                                                            ' The format names are copied from the combo
                                                            ' column's own items, so any item can be used as
                                                            ' long as the same one is compared after reopening.
                                                            types.AddRange(CType(table.Columns(0), DataGridViewComboBoxColumn).Items.Cast(Of String))
                                                            table.Rows.Add()
                                                            table(0, 0).Value = types(7)
                                                            ' Making the format cell current is what lets Browse
                                                            ' know which row and format the chosen files belong
                                                            ' to.
                                                            table.CurrentCell = table(0, 0)
                                                            Return "Browse"
                                                        End Function, d.InDir("a.dem") & "|" & d.InDir("b.dem"), "OK", Closing)
            ' The combo column offers 13 terrain formats.
            Assert.Equal(13, types.Count)
            ' Rows now exist, so Open has no blank-entry message to answer.
            SaveAndOpenBack(d, terrainFiles:=True)
            Dim rows As New List(Of String)
            d.Click("InputDataFilesToolStripMenuItem", Function(f)
                                                            ' Each row is read as "format|path". The grid's
                                                            ' placeholder row for new entries is skipped.
                                                            rows.AddRange(Driver.Find(Of DataGridView)(f, "DataFilesTable").Rows.Cast(Of DataGridViewRow) _
                                                                .Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(0).Value) & "|" & CStr(r.Cells(1).Value)))
                                                            Return "Cancel"
                                                        End Function, Closing)
            ' Rows are sorted before the comparison, so the test does not depend on the order Open
            ' lists them in.
            Assert.Equal({types(7) & "|" & d.InDir("a.dem"), types(7) & "|" & d.InDir("b.dem")}, rows.OrderBy(Function(r) r))
        End Using
    End Sub

    <Fact>
    Public Sub ProcessingOptionsSaveAndOpenBack()
        Using d = Start()
            d.Click("ProcessingOptionsToolStripMenuItem", Function(f)
                                                               Driver.Find(Of TextBox)(f, "DataPercentageThresholdBox").Text = "60"
                                                               Driver.Find(Of RadioButton)(f, "optMSHEET_0").Checked = True
                                                               ' The DomainUpDown is set by index and read back as
                                                               ' CStr of its index, so "1" is expected.
                                                               Driver.Find(Of DomainUpDown)(f, "OutputFormatListBox").SelectedIndex = 1
                                                               Return "OK"
                                                           End Function, Closing)
            SaveAndOpenBack(d)
            Dim shown As New List(Of String)
            d.Click("ProcessingOptionsToolStripMenuItem", Function(f)
                                                               shown.Add(Driver.Find(Of TextBox)(f, "DataPercentageThresholdBox").Text)
                                                               ' CStr of a Boolean gives "True", which matches the
                                                               ' expected list.
                                                               shown.Add(CStr(Driver.Find(Of RadioButton)(f, "optMSHEET_0").Checked))
                                                               shown.Add(CStr(Driver.Find(Of DomainUpDown)(f, "OutputFormatListBox").SelectedIndex))
                                                               Return "Cancel"
                                                           End Function, Closing)
            Assert.Equal({"60", "True", "1"}, shown)
        End Using
    End Sub

    <Fact>
    Public Sub CoastLineOptionsOnlyWithLcoastAndSaveAndOpenBack()
        Using d = Start()
            ' The coast item's Enabled state is checked after the Input menu is clicked, both
            ' before and after the coast-line radio button changes, so the menu sets it when it
            ' opens.
            d.Click("InputToolStripMenuItem")
            Assert.False(d.Ctl(Of ToolStripMenuItem)("CoastProcessingOptionsToolStripMenuItem").Enabled)
            d.Ctl(Of RadioButton)("ProcessCoastLineYesButton").Checked = True
            d.Click("InputToolStripMenuItem")
            Assert.True(d.Ctl(Of ToolStripMenuItem)("CoastProcessingOptionsToolStripMenuItem").Enabled)
            ' An empty file is enough here: only its path is stored and read back.
            File.WriteAllText(d.InDir("coast.bln"), "")
            d.Click("CoastProcessingOptionsToolStripMenuItem", Function(f)
                                                                    Driver.Find(Of RadioButton)(f, "BLNDataButton").Checked = True
                                                                    Driver.Find(Of TextBox)(f, "BLNFileBox").Text = d.InDir("coast.bln")
                                                                    Driver.Find(Of TextBox)(f, "MinOceanTerrainElevationBox").Text = "-5.0"
                                                                    Return "OK"
                                                                End Function, Closing)
            SaveAndOpenBack(d)
            Dim shown As New List(Of String)
            d.Click("CoastProcessingOptionsToolStripMenuItem", Function(f)
                                                                    shown.Add(CStr(Driver.Find(Of RadioButton)(f, "BLNDataButton").Checked))
                                                                    ' Both sides are upper-cased, so the check holds
                                                                    ' even if the path comes back in a different case.
                                                                    shown.Add(Driver.Find(Of TextBox)(f, "BLNFileBox").Text.ToUpper)
                                                                    shown.Add(Driver.Find(Of TextBox)(f, "MinOceanTerrainElevationBox").Text)
                                                                    Return "Cancel"
                                                                End Function, Closing)
            Assert.Equal({"True", d.InDir("coast.bln").ToUpper, "-5.0"}, shown)
        End Using
    End Sub

    <Fact>
    Public Sub DiscreteElevationsLoadAnXYFileAndKeepTheMethod()
        Using d = Start()
            d.Ctl(Of RadioButton)("DiscretePtsYesButton").Checked = True
            ' The first line is a header. Each later line gives x, y and elevation, and the table
            ' adds a running number, which is why the expected rows begin with 1 and 2.
            File.WriteAllText(d.InDir("points.csv"), "x,y" & vbCrLf & "500.5,4100,10" & vbCrLf & "501,4101.5,12" & vbCrLf)
            Dim loaded As New List(Of String)
            d.Click("DiscrToolStripMenuItem", "Browse", d.InDir("points.csv"), _
                    Function(f)
                        Dim table = Driver.Find(Of DataGridView)(f, "DataXYTable")
                        loaded.AddRange(table.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow) _
                            .Select(Function(r) String.Join(" ", r.Cells.Cast(Of DataGridViewCell).Take(4).Select(Function(c) CStr(c.Value)))))
                        Driver.Find(Of RadioButton)(f, "InterpolMethodButton").Checked = True
                        Driver.Find(Of TextBox)(f, "SearchRadiusBox").Text = "2.5"
                        Return "OK"
                    End Function, Closing)
            Assert.Equal({"1 500.5 4100 10", "2 501 4101.5 12"}, loaded)
            SaveAndOpenBack(d)
            ' The method choice is checked in the saved text as well as in the reopened dialog.
            Assert.Contains("! LINTXY = T !", File.ReadAllText(d.InDir("terrel.inp")))
            Dim shown As New List(Of String)
            d.Click("DiscrToolStripMenuItem", Function(f)
                                                   shown.Add(CStr(Driver.Find(Of RadioButton)(f, "InterpolMethodButton").Checked))
                                                   shown.Add(Driver.Find(Of TextBox)(f, "SearchRadiusBox").Text)
                                                   Return "Cancel"
                                               End Function, Closing)
            Assert.Equal({"True", "2.5"}, shown)
            ' An emptied point list opens again with no rows.
            d.Click("DiscrToolStripMenuItem", Function(f)
                                                   Driver.Find(Of DataGridView)(f, "DataXYTable").Rows.Clear()
                                                   Return "OK"
                                               End Function, Closing)
            d.Click("DiscrToolStripMenuItem", Driver.Read(shown, "Cancel", "DataXYTable"), Closing)
            ' shown already holds the two earlier entries, so the table read lands at index 2. A
            ' table with no rows reads as an empty string.
            Assert.Equal("", shown(2))
        End Using
    End Sub

    <Fact>
    Public Sub DiscretePointsAddedToAReopenedListAreSaved()
        Using d = Start()
            d.Ctl(Of RadioButton)("DiscretePtsYesButton").Checked = True
            d.Click("DiscrToolStripMenuItem", Function(f)
                                                   Dim table = Driver.Find(Of DataGridView)(f, "DataXYTable")
                                                   table.Rows.Add(1, 500, 4100)
                                                   table.Rows.Add(2, 501, 4101)
                                                   Return "OK"
                                               End Function, Closing)
            SaveAndOpenBack(d)
            d.Click("DiscrToolStripMenuItem", Function(f)
                                                   ' The third point is added to a list that was loaded
                                                   ' from the file. The save must keep the two loaded
                                                   ' rows as well as the new one.
                                                   Driver.Find(Of DataGridView)(f, "DataXYTable").Rows.Add(3, 502, 4102)
                                                   Return "OK"
                                               End Function, Closing)
            SaveAndOpenBack(d)
            Dim shown As New List(Of String)
            d.Click("DiscrToolStripMenuItem", Driver.Read(shown, "Cancel", "DataXYTable"), Closing)
            ' Reading back "1,2,3" shows that all three point numbers survived both save-and-open
            ' rounds.
            Assert.Equal("1,2,3", shown(0))
        End Using
    End Sub

    <Fact>
    Public Sub SequentialModeRunsEveryStepInOrderBackToTheMainForm()
        Using d = Start()
            d.Ctl(Of RadioButton)("ProcessCoastLineYesButton").Checked = True
            d.Ctl(Of RadioButton)("DiscretePtsYesButton").Checked = True
            File.WriteAllText(d.InDir("gshhs.b"), "")
            Dim steps As New List(Of String)
            ' [next] builds an answer that records the dialog's type name and then presses the
            ' given button. The brackets allow Next to be used as a variable name.
            Dim [next] = Function(button As String) New Func(Of Form, String)(Function(f)
                                                                                 steps.Add(f.GetType().Name)
                                                                                 Return button
                                                                             End Function)
            ' Answers follow the steps in order: grid settings (not recorded), input files,
            ' processing options, coast options (whose point file box is filled first) and the
            ' discrete points dialog closed with Done. Five Closing answers follow.
            d.Click("SeqButton", TTMGrid("Next"), [next]("Next"), [next]("Next"), _
                    Function(f)
                        steps.Add(f.GetType().Name)
                        Driver.Find(Of TextBox)(f, "DataPointFileBox").Text = d.InDir("gshhs.b")
                        Return "Next"
                    End Function, [next]("Done"), Closing, Closing, Closing, Closing, Closing)
            ' Under Mono the four hidden steps close with the last one, each asking as it closes.
            Assert.Equal({"frmInputDataFiles", "frmProcOptions", "frmProcCoast", "frmDiscXYPoints"}, steps)
            Assert.True(d.Form.Visible)
            ' At the end of the run the button is disabled and relabelled, and the main form is
            ' enabled again.
            Assert.False(d.Ctl(Of Button)("SeqButton").Enabled)
            Assert.Equal("Sequential Mode Completed", d.Text("SeqButton"))
            Assert.True(d.Form.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub InputSequentialEndsAtProcessingOptionsWithoutCoastOrPoints()
        Using d = Start()
            ' With neither coast nor discrete points chosen, the run is grid, input files and
            ' processing options, with Done on the third step. There are then three Closing
            ' answers, one per step.
            d.Click("SequentialToolStripMenuItem", TTMGrid("Next"), "Next", "Done", Closing, Closing, Closing)
            Assert.Equal("Sequential Mode Completed", d.Text("SeqButton"))
            Assert.StartsWith("Processing options:", d.Shown(2))
            Assert.True(d.Form.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub NewAsksToSaveEditsThenStartsFromCalproCfg()
        Using d = Start()
            d.SetText("DataOutputFile", "out.dat")
            ' No discards the edit, so New reloads the defaults and the data file name returns to
            ' terrel.dat.
            d.Click("MenuNewFile", "No")
            Assert.Contains("have been changed", d.Shown(0))
            Assert.Equal("terrel.dat", d.Text("DataOutputFile"))
            ' Open asks too, and Cancel keeps the edit and opens nothing.
            d.SetText("DataOutputFile", "out2.dat")
            ' Cancel on the save question stops Open before a file dialog appears, so this single
            ' answer is all it needs.
            d.Click("MenuOpenFile", "Cancel")
            Assert.Contains("have been changed", d.Shown(1))
            Assert.Equal("out2.dat", d.Text("DataOutputFile"))
            Assert.Equal("Untitled - TERREL", d.Form.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ExitWithYesSavesTheEditsOfTheDialogs()
        Using d = Start()
            ' Saving first gives the form a file name, so Yes at exit can write to it without
            ' another file dialog.
            d.Click("MenuSaveFile", d.InDir("terrel.inp"))
            d.Click("ProcessingOptionsToolStripMenuItem", Function(f)
                                                               Driver.Find(Of TextBox)(f, "DataPercentageThresholdBox").Text = "55"
                                                               Return "OK"
                                                           End Function, Closing)
            ' Yes at the exit question saves, and the saved text must include the threshold edited
            ' in the processing options dialog.
            d.Click("MenuExitFile", "Yes")
            Assert.True(d.Form.IsDisposed)
            Assert.Contains("! ITHRES = 55 !", File.ReadAllText(d.InDir("terrel.inp")))
            ' After Restart the same check is repeated with the grid dialog's NX and a second
            ' file.
            d.Restart()
            d.Click("MenuSaveFile", d.InDir("grid.inp"))
            d.Click("GridSettingsToolStripMenuItem", TTMGrid("OK"), Closing)
            d.Click("MenuExitFile", "Yes")
            Assert.Contains("! NX = 10 !", File.ReadAllText(d.InDir("grid.inp")))
        End Using
    End Sub

    <Fact>
    Public Sub RunSavesAndWritesTheBatchFile()
        Using d = Start()
            ' Driver checks that Run refuses a folder that cannot be created before the real run
            ' below.
            d.RefusesAFolderThatCannotBeMade("RunAppToolStripMenuItem")
            ' The answers are the input file to save under and the OK for the message that
            ' follows.
            d.Click("RunAppToolStripMenuItem", d.InDir("terrel.inp"), "OK")
            Assert.Contains("TERREL.DAT", File.ReadAllText(d.InDir("terrel.inp")).ToUpper)
            ' The batch file must call the quoted executable path followed by the input file as
            ' its argument.
            Assert.Contains(d.InDir("terrel.exe") & """ " & d.InDir("terrel.inp"), d.RunBatch("run_terrel.bat", "terrel.exe"))
        End Using
    End Sub

    <Fact>
    Public Sub ViewFileAsksForAViewerThenEditFileUsesTheEditor()
        Using d = Start()
            ' There is no LIST.COM viewer beside the program: the one chosen is kept as the editor.
            d.Click("ViewFileToolStripMenuItem", d.InDir("params.txt"), "Yes", d.InDir("edit.sh"))
            ' The chosen viewer is expected to leave edited.txt holding the path it was given.
            ' WaitFor holds the test until the file appears, because the viewer runs apart from
            ' the form.
            Driver.WaitFor(d.InDir("edited.txt"))
            Assert.Equal(d.InDir("params.txt"), File.ReadAllText(d.InDir("edited.txt")).Trim())
            ' The file is removed so the editor check that follows waits for a fresh one.
            File.Delete(d.InDir("edited.txt"))
            d.ViewsInTheEditor("EditFileToolStripMenuItem")
        End Using
    End Sub

    <Fact>
    Public Sub ViewMapsPointsCalviewAtTheWorkingFolder()
        ' BaseDirectory is trimmed of its trailing "/" so that GetParent goes up one real level.
        ' Calview is therefore a sibling of the test runner's folder.
        Dim calview As String = Path.Combine(Directory.GetParent(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c)).FullName, "Calview")
        Directory.CreateDirectory(calview)
        Try
            ' The WorkDir line is seeded with a placeholder so the test can see the program
            ' rewrite it to the working folder.
            File.WriteAllText(Path.Combine(calview, "CALVIEW.CFG"), "WorkDir = none" & vbCrLf)
            Using d = Start()
                ' CALVIEW.EXE is an outside program: absent here, so its start is reported.
                d.Click("ViewMapsCALVIEWToolStripMenuItem", "OK")
                Assert.Contains("CALVIEW.EXE", d.Shown(0))
                Assert.StartsWith("WorkDir = " & d.Dir, File.ReadAllText(Path.Combine(calview, "CALVIEW.CFG")))
            End Using
        Finally
            ' The folder is removed in Finally, so it is cleaned up even when an assertion fails.
            Directory.Delete(calview, True)
        End Try
    End Sub

    <Fact>
    Public Sub HelpAndAbout()
        Using d = Start()
            d.Click("HelpManualToolStripMenuItem", "OK")
            ' The help PDF is absent from the test folder, so its message is the first one shown.
            Assert.Contains("TERREL Help File.pdf can not be found", d.Shown(0))
            d.Click("AboutMenuItem", "OK")
            Assert.Contains("TERREL", d.Shown(1))
        End Using
    End Sub
End Class
