Imports System.IO

Public Class CTGPROCTests

    ''' <summary>No for the save question each dialog asks as its button closes it under Mono (see TERRELTests).</summary>
    Private Const Closing As String = "No"

    ''' <summary>Starts CTGPROC's main form: the default instance, which the grid settings step shows again.</summary>
    Private Shared Function Start() As Driver
        ' The form is the default instance of frmMain rather than a new one, so the grid settings
        ' step that shows the main form again reaches the form the Driver holds.
        Return New Driver("CTGPROC", Function(d) Driver.DefaultForm(GetType(CTGPROC.frmMain)))
    End Function

    ''' <summary>Saves as ctgproc.inp, starts the program again and opens that file.</summary>
    Private Shared Sub SaveAndOpenBack(ByVal d As Driver, Optional ByVal landUseFiles As Boolean = False)
        ' Save As is used so the name dialog is always asked. Restart then drops every setting
        ' kept in the running program, so anything read back after Open comes from ctgproc.inp.
        d.Click("MenuSaveAsFile", d.InDir("ctgproc.inp"))
        d.Restart()
        If landUseFiles Then
            d.Click("MenuOpenFile", d.InDir("ctgproc.inp"))
        Else
            ' With no land use file listed, the file holds one blank file entry, which Open reports.
            d.Click("MenuOpenFile", d.InDir("ctgproc.inp"), "OK")
        End If
    End Sub

    <Fact>
    Public Sub StartShowsCalproCfgAndDefaults()
        Using d = Start()
            ' The untitled caption has spaces on both sides of the dash. The five boxes are read
            ' in the order of the expected array.
            Assert.Equal("Untitled - CTGPROC", d.Form.Text)
            Assert.Equal({d.Dir, d.InDir("ctgproc.exe"), d.InDir("params.txt"), "lu.dat", "ctgproc.lst"}, _
                {"CurrentDirectory", "ExecutableFile", "ParameterFile", "DataOutputFile", "ListOutputFile"}.Select(Function(n) d.Text(n)))
            ' The final format starts at Yes.
            Assert.True(d.Ctl(Of RadioButton)("FinalFormatYesButton").Checked)
        End Using
    End Sub

    <Fact>
    Public Sub BrowseButtonsFillTheirBoxes()
        Using d = Start()
            Dim work As String = d.InDir("work")
            Directory.CreateDirectory(work)
            d.Browse("BrowseFolder", "CurrentDirectory", work)
            d.Browse("BrowseExe", "ExecutableFile", d.InDir("ctgproc.exe"))
            d.Browse("BrowsePmt", "ParameterFile", d.InDir("params.txt"))
        End Using
    End Sub

    <Fact>
    Public Sub MainFieldsSaveAsAndOpenBack()
        Using d = Start()
            d.SetText("DataOutputFile", "landuse.dat")
            d.SetText("ListOutputFile", "run.lst")
            d.Ctl(Of RadioButton)("ProcessCoastLineYesButton").Checked = True
            d.Ctl(Of RadioButton)("FinalFormatNoButton").Checked = True
            SaveAndOpenBack(d)
            ' Only the end of the caption is checked after Open.
            Assert.EndsWith("ctgproc.inp - CTGPROC", d.Form.Text)
            Assert.Equal({"landuse.dat", "run.lst"}, {d.Text("DataOutputFile"), d.Text("ListOutputFile")})
            Assert.True(d.Ctl(Of RadioButton)("ProcessCoastLineYesButton").Checked)
            Assert.True(d.Ctl(Of RadioButton)("FinalFormatNoButton").Checked)
        End Using
    End Sub

    <Fact>
    Public Sub NewAsksToSaveEditsThenStartsFromCalproCfg()
        Using d = Start()
            d.SetText("DataOutputFile", "landuse.dat")
            ' No discards the edit, and New refills the boxes from CALPRO.CFG and the defaults, so
            ' the output is lu.dat again.
            d.Click("MenuNewFile", "No")
            Assert.Contains("have been changed", d.Shown(0))
            Assert.Equal("lu.dat", d.Text("DataOutputFile"))
            ' Open asks too, and Cancel keeps the edit and opens nothing.
            d.SetText("DataOutputFile", "landuse2.dat")
            d.Click("MenuOpenFile", "Cancel")
            Assert.Contains("have been changed", d.Shown(1))
            ' Cancel at Open's question keeps the unsaved edit in the box.
            Assert.Equal("landuse2.dat", d.Text("DataOutputFile"))
        End Using
    End Sub

    <Fact>
    Public Sub GridSettingsSaveAndOpenBack()
        Using d = Start()
            ' The function gets the opened dialog, fills it and returns the button to press.
            ' Closing then answers the save question the dialog asks as that button closes it.
            d.Click("GridSettingsToolStripMenuItem", Function(f)
                                                          ' The projection at index 1 is chosen before the LCC
                                                          ' origin boxes are filled.
                                                          Driver.Find(Of ComboBox)(f, "ProjectionTypeList").SelectedIndex = 1
                                                          Driver.Find(Of ComboBox)(f, "DatumCodeBox").Text = "NAR-C"
                                                          Driver.Find(Of TextBox)(f, "LCCLat0Box").Text = "40"
                                                          Driver.Find(Of ComboBox)(f, "LCCLat0NSBox").Text = "N"
                                                          Driver.Find(Of TextBox)(f, "LCCLon0Box").Text = "97"
                                                          Driver.Find(Of ComboBox)(f, "LCCLon0EWBox").Text = "W"
                                                          Driver.Find(Of TextBox)(f, "NxBox").Text = "25"
                                                          Return "OK"
                                                      End Function, Closing)
            SaveAndOpenBack(d)
            Dim shown As New List(Of String)
            ' Driver.Read collects the listed controls' values into shown, in the order given, and
            ' then presses Cancel.
            d.Click("GridSettingsToolStripMenuItem", Driver.Read(shown, "Cancel", "DatumCodeBox", "LCCLat0Box", "LCCLon0Box", "LCCLon0EWBox", "NxBox"), Closing)
            Assert.Equal({"NAR-C", "40", "97", "W", "25"}, shown)
        End Using
    End Sub

    <Fact>
    Public Sub LandUseFilesTakeTheTypeFirstThenSeveralFilesAndDeleteRemovesRows()
        Using d = Start()
            For Each f In {"a.ctg", "b.ctg", "c.ctg"}
                File.WriteAllText(d.InDir(f), "")
            Next
            Dim types As New List(Of String)
            ' Browse with no cell selected asks for a format first, as with an empty format cell.
            d.Click("InputDataFilesToolStripMenuItem", Function(f)
                                                            ' Clearing the selection leaves no cell chosen, so
                                                            ' Browse must ask for a format.
                                                            Driver.Find(Of DataGridView)(f, "DataFilesTable").ClearSelection()
                                                            Return "Browse"
                                                        End Function, "OK", "Cancel", Closing)
            Assert.Contains("file format first", d.Shown(1))
            d.Click("InputDataFilesToolStripMenuItem", Function(f)
                                                            Dim table = Driver.Find(Of DataGridView)(f, "DataFilesTable")
                                                            ' The first column is a combo box column. Its list
                                                            ' of file formats is recorded so the rows can use
                                                            ' its first entry, and its size is checked below.
                                                            types.AddRange(CType(table.Columns(0), DataGridViewComboBoxColumn).Items.Cast(Of String))
                                                            ' One row gets the first format and is made current
                                                            ' before Browse. The next answer picks three files
                                                            ' in one dialog, joined by "|".
                                                            table.Rows.Add()
                                                            table(0, 0).Value = types(0)
                                                            table.CurrentCell = table(0, 0)
                                                            Return "Browse"
                                                        End Function, d.InDir("a.ctg") & "|" & d.InDir("b.ctg") & "|" & d.InDir("c.ctg"), _
                                                        Function(f)
                                                            Dim table = Driver.Find(Of DataGridView)(f, "DataFilesTable")
                                                            table.ClearSelection()
                                                            table.Rows(1).Selected = True
                                                            ' OnKeyDown is protected, so it is called through
                                                            ' reflection to feed the grid a Delete key as if
                                                            ' pressed. That removes the selected row 1 and
                                                            ' leaves two of the three files.
                                                            GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                                                                .Invoke(table, {New KeyEventArgs(Keys.Delete)})
                                                            Return "OK"
                                                        End Function, Closing)
            ' The format list holds 15 entries.
            Assert.Equal(15, types.Count)
            SaveAndOpenBack(d, landUseFiles:=True)
            Dim rows As New List(Of String)
            d.Click("InputDataFilesToolStripMenuItem", Function(f)
                                                            rows.AddRange(Driver.Find(Of DataGridView)(f, "DataFilesTable").Rows.Cast(Of DataGridViewRow) _
                                                                .Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(0).Value) & "|" & Path.GetFileName(CStr(r.Cells(1).Value)).ToLower))
                                                            Return "Cancel"
                                                        End Function, Closing)
            Assert.Equal(2, rows.Count)
            ' Both files kept after the delete carry the format of the row they were browsed from.
            Assert.All(rows, Sub(r) Assert.StartsWith(types(0) & "|", r))
        End Using
    End Sub

    <Fact>
    Public Sub ProcessingOptionsSaveAndOpenBack()
        Using d = Start()
            File.WriteAllText(d.InDir("prev.dat"), "")
            d.Click("ProcessingOptionsToolStripMenuItem", Function(f)
                                                               Driver.Find(Of RadioButton)(f, "YesButton").Checked = True
                                                               Driver.Find(Of TextBox)(f, "PrevContFileBox").Text = d.InDir("prev.dat")
                                                               Driver.Find(Of TextBox)(f, "USGS_CTGBox").Text = "2"
                                                               Driver.Find(Of TextBox)(f, "USGS_GlobalBox").Text = "3"
                                                               Driver.Find(Of RadioButton)(f, "CreateCoordsPlotFileYes").Checked = True
                                                               Driver.Find(Of TextBox)(f, "DataPercentageThresholdBox").Text = "60"
                                                               Driver.Find(Of RadioButton)(f, "SnowGridYesButton").Checked = True
                                                               Return "OK"
                                                           End Function, Closing)
            SaveAndOpenBack(d)
            Dim shown As New List(Of String)
            d.Click("ProcessingOptionsToolStripMenuItem", Driver.Read(shown, "Cancel", "YesButton", "PrevContFileBox", "USGS_CTGBox", "USGS_GlobalBox", _
                                                                "CreateCoordsPlotFileYes", "DataPercentageThresholdBox", "SnowGridYesButton"), Closing)
            ' Radio buttons come back as their Checked value as a string, so "True" means the Yes
            ' option was read back.
            Assert.Equal({"True", d.InDir("prev.dat"), "2", "3", "True", "60", "True"}, shown)
        End Using
    End Sub

    <Fact>
    Public Sub CoastLineOptionsOnlyWithLcoastAndSaveAndOpenBack()
        Using d = Start()
            ' Opening the Input menu refreshes its items. Coast options stay off until coastline
            ' processing is set to Yes.
            d.Click("InputToolStripMenuItem")
            Assert.False(d.Ctl(Of ToolStripMenuItem)("CoastProcessingOptionsToolStripMenuItem").Enabled)
            d.Ctl(Of RadioButton)("ProcessCoastLineYesButton").Checked = True
            d.Click("InputToolStripMenuItem")
            Assert.True(d.Ctl(Of ToolStripMenuItem)("CoastProcessingOptionsToolStripMenuItem").Enabled)
            File.WriteAllText(d.InDir("coast.bln"), "")
            d.Click("CoastProcessingOptionsToolStripMenuItem", Function(f)
                                                                    Driver.Find(Of RadioButton)(f, "BLNDataButton").Checked = True
                                                                    Driver.Find(Of TextBox)(f, "BLNFileBox").Text = d.InDir("coast.bln")
                                                                    Driver.Find(Of RadioButton)(f, "ReplaceLandUseYes").Checked = True
                                                                    Driver.Find(Of RadioButton)(f, "FillMarineCellsNo").Checked = True
                                                                    Driver.Find(Of TextBox)(f, "MarineLandUseValueBox").Text = "50"
                                                                    Return "OK"
                                                                End Function, Closing)
            SaveAndOpenBack(d)
            Dim shown As New List(Of String)
            ' FillMarineCellsYes is read while No was the one checked, so it must come back
            ' "False".
            d.Click("CoastProcessingOptionsToolStripMenuItem", Driver.Read(shown, "Cancel", "BLNDataButton", "BLNFileBox", "ReplaceLandUseYes", "FillMarineCellsYes", "MarineLandUseValueBox"), Closing)
            Assert.Equal({"True", d.InDir("coast.bln"), "True", "False", "50"}, shown)
        End Using
    End Sub

    <Fact>
    Public Sub SequentialModeRunsEveryStepInOrderBackToTheMainForm()
        Using d = Start()
            d.Ctl(Of RadioButton)("ProcessCoastLineYesButton").Checked = True
            File.WriteAllText(d.InDir("gshhs.b"), "")
            Dim steps As New List(Of String)
            ' Each handler records the step's caption and fills the data point file and datum
            ' boxes when that step has them. It then presses the given button.
            Dim [next] = Function(button As String) New Func(Of Form, String)(Function(f)
                                                                                 steps.Add(f.Text)
                                                                                 If f.Controls.Find("DataPointFileBox", True).Any() Then Driver.Find(Of TextBox)(f, "DataPointFileBox").Text = d.InDir("gshhs.b")
                                                                                 If f.Controls.Find("DatumCodeBox", True).Any() Then Driver.Find(Of ComboBox)(f, "DatumCodeBox").Text = "WGS-84"
                                                                                 Return button
                                                                             End Function)
            ' There are three Next steps and one Done, followed by one Closing answer for the save
            ' question of each of the four dialogs.
            d.Click("SeqButton", [next]("Next"), [next]("Next"), [next]("Next"), [next]("Done"), Closing, Closing, Closing, Closing)
            Assert.Equal("Land Use data files", steps(1))
            Assert.Equal("Processing options", steps(2))
            ' With coastline processing on, the sequence is four dialogs long, the second and
            ' third being land use files and processing options.
            Assert.Equal(4, steps.Count)
            ' After Done the main form is shown and usable again.
            Assert.True(d.Form.Visible)
            Assert.True(d.Form.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ExitWithYesSavesTheEditsOfTheDialogs()
        Using d = Start()
            ' Saving first gives the form a file name, so Exit's Yes saves there without a name
            ' dialog.
            d.Click("MenuSaveFile", d.InDir("ctgproc.inp"))
            d.Click("ProcessingOptionsToolStripMenuItem", Function(f)
                                                               Driver.Find(Of TextBox)(f, "DataPercentageThresholdBox").Text = "55"
                                                               Return "OK"
                                                           End Function, Closing)
            d.Click("MenuExitFile", "Yes")
            Assert.True(d.Form.IsDisposed)
            ' The threshold edited in the dialog is saved as ITHRESH, which shows that Exit saves
            ' dialog edits as well as main form fields.
            Assert.Contains("! ITHRESH = 55 !", File.ReadAllText(d.InDir("ctgproc.inp")))
        End Using
    End Sub

    <Fact>
    Public Sub RunSavesAndWritesTheBatchFile()
        Using d = Start()
            ' The Driver's shared folder check runs first against the Run menu item.
            d.RefusesAFolderThatCannotBeMade("RunAppToolStripMenuItem")
            ' The answers are the save path and then an OK message, after which the batch file is
            ' written.
            d.Click("RunAppToolStripMenuItem", d.InDir("ctgproc.inp"), "OK")
            ' The saved control file holds the LUDAT entry.
            Assert.Contains("! LUDAT", File.ReadAllText(d.InDir("ctgproc.inp")))
            Assert.Contains(d.InDir("ctgproc.exe") & """ " & d.InDir("ctgproc.inp"), d.RunBatch("run_ctgproc.bat", "ctgproc.exe"))
        End Using
    End Sub

    <Fact>
    Public Sub EditFileUsesTheEditorOfCalproCfg()
        Using d = Start()
            ' The Driver's shared editor check runs against the Edit File item.
            d.ViewsInTheEditor("EditFileToolStripMenuItem")
        End Using
    End Sub

    <Fact>
    Public Sub HelpAndAbout()
        Using d = Start()
            d.Click("HelpManualToolStripMenuItem", "OK")
            ' The manual is looked for under a PDF name containing spaces; About's text names the
            ' program.
            Assert.Contains("CTGPROC Help File.pdf can not be found", d.Shown(0))
            d.Click("AboutMenuItem", "OK")
            Assert.Contains("CTGPROC", d.Shown(1))
        End Using
    End Sub
End Class
