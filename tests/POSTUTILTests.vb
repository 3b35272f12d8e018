Imports System.IO

Public Class POSTUTILTests

    ''' <summary>Starts POSTUTIL's summary form, which every other form takes as its parent.</summary>
    Private Shared Function Start() As Driver
        Return New Driver("POSTUTIL", Function(d) New POSTUTIL.frmGeneralInfoPOSTUTIL())
    End Function

    ''' <summary>Saves as postutil.inp, starts the program again and opens that file.</summary>
    Private Shared Sub SaveAndOpenBack(ByVal d As Driver)
        ' Restarting between save and open means the checks that follow can only see values that
        ' came back through postutil.inp.
        d.Click("MenuSaveAsFile", d.InDir("postutil.inp"))
        d.Restart()
        d.Click("MenuOpenFile", d.InDir("postutil.inp"))
    End Sub

    ''' <summary>Inputs: title, period, two CALPUFF files (multi-select Browse) all scaled, outputs and options.</summary>
    Private Shared Function Inputs(ByVal d As Driver, ByVal button As String) As Object()
        ' The array is a chain of answers: the first function fills the form and presses Browse on
        ' the first CALPUFF row, the joined string answers that multi-select dialog with two
        ' files, and the second function sets options and presses Scale All before the closing
        ' button.
        Return {Function(f)
                    ' The title is typed with bare line feeds, and it is read back with CR LF
                    ' after reopening.
                    Driver.Find(Of TextBox)(f, "ProjectTitleBox").Text = "Run one" & vbLf & "second line" & vbLf & "third line"
                    Driver.Find(Of DateTimePicker)(f, "StartDateBox").Value = New Date(2009, 1, 2)
                    Driver.Find(Of NumericUpDown)(f, "StartHourBox").Value = 5
                    Driver.Find(Of DateTimePicker)(f, "EndDateBox").Value = New Date(2009, 1, 4)
                    Driver.Find(Of NumericUpDown)(f, "EndHourBox").Value = 7
                    Dim table = Driver.Find(Of DataGridView)(f, "CalpuffFilesTable")
                    ' The current cell picks the row that the browsed files go into.
                    table.CurrentCell = table(0, 0)
                    Return "BrowseCalpuffFiles"
                End Function, d.InDir("a.con") & "|" & d.InDir("b.con"),
                Function(f)
                    Driver.Find(Of RadioButton)(f, "YesLowerCaseButton").Checked = True
                    Driver.Find(Of RadioButton)(f, "YesStopRunIfDuplicatesButton").Checked = True
                    Driver.Find(Of RadioButton)(f, "YesAmoniaProcessButton").Checked = True
                    ' Index 1 of the gas/particle model list reads back as ISORROPIA.
                    Driver.Find(Of ComboBox)(f, "cboGasPartPhaseModel").SelectedIndex = 1
                    Driver.Find(Of TextBox)(f, "ModelLayerBox").Text = "2"
                    Driver.Find(Of TextBox)(f, "OutputDataFileBox").Text = d.InDir("out.dat")
                    Return "Scale All"
                End Function, button}
    End Function

    ''' <summary>Species: SO2 and NO3 processed, SO2 (copied across) and SUM written, SUM = SO2 + 0.5 NO3, scaling A,B per file and species.</summary>
    Private Shared Function Species(ByVal button As String) As Func(Of Form, String)
        Return Function(f)
                   ' Setting RowCount instead of adding rows makes cells that can be written
                   ' directly by index.
                   Dim processed = Driver.Find(Of DataGridView)(f, "SpeciesToBeProcessedTable")
                   processed.RowCount = 3
                   processed(0, 0).Value = "SO2"
                   processed(0, 1).Value = "NO3"
                   ' Leaving an edited cell validates it, which enables the update buttons.
                   GetType(DataGridView).GetMethod("OnCellValidated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                       .Invoke(processed, {New DataGridViewCellEventArgs(0, 1)})
                   ' The processed species are copied to the computed table, whose first row then
                   ' gets the name SUM in column 0 and the factors 1 and 0.5 in columns 1 and 2.
                   Driver.Find(Of Button)(f, "CopyToSpeciesToBeComputedTableButton").PerformClick()
                   Dim computed = Driver.Find(Of DataGridView)(f, "SpeciesToBecomputedTable")
                   computed.RowCount = 2
                   computed(0, 0).Value = "SUM"
                   computed(1, 0).Value = "1"
                   computed(2, 0).Value = "0.5"
                   processed.ClearSelection()
                   ' Only the SO2 cell is selected, so CopySpeciesButton copies that one species
                   ' to the written-out table, and SUM added after it gives the summary text SO2,
                   ' SUM.
                   processed(0, 0).Selected = True
                   Driver.Find(Of Button)(f, "CopySpeciesButton").PerformClick()
                   Driver.Find(Of DataGridView)(f, "SpeciesToBeWrittenOutTable").Rows.Add("SUM")
                   ' The scaling table gets one row for each file and processed species, so two
                   ' files times two species make four rows.
                   Driver.Find(Of Button)(f, "CopyToFileToBeScaledTableButon").PerformClick()
                   Dim scaled = Driver.Find(Of DataGridView)(f, "FileToBeScaledTable")
                   For r As Integer = 0 To scaled.RowCount - 1
                       ' Rows 0 to 3 get the A values 2, 3, 4 and 5 and a B of 0.5 each, which are
                       ' the exact lists read back after reopening.
                       scaled(2, r).Value = CStr(r + 2)
                       scaled(3, r).Value = "0.5"
                   Next
                   Return button
               End Function
    End Function

    ''' <summary>Extra options: a CALMET file (Browse), one source group, monthly total NH3 1 to 12 added to the files'.</summary>
    Private Shared Function Extra(ByVal d As Driver, ByVal button As String) As Object()
        Return {Function(f)
                    Dim table = Driver.Find(Of DataGridView)(f, "CalmetFilesTable")
                    ' The current cell picks the CALMET row that Browse fills, and the path that
                    ' follows answers its file dialog.
                    table.CurrentCell = table(0, 0)
                    Return "BrowseCalmetFiles"
                End Function, d.InDir("met.dat"),
                Function(f)
                    Driver.Find(Of RadioButton)(f, "OneSourceGroupButton").Checked = True
                    Driver.Find(Of RadioButton)(f, "MonthlyaveragedAndFileConcentrationButton").Checked = True
                    Driver.Find(Of RadioButton)(f, "TNH3Button").Checked = True
                    Dim monthly = Driver.Find(Of DataGridView)(f, "MonthlyNH3Table")
                    ' Months 1 to 12 fill columns 0 to 11 of the single row, giving the list that
                    ' is saved as BCKTNH3.
                    For m As Integer = 0 To 11
                        monthly(m, 0).Value = CDbl(m + 1)
                    Next
                    Return button
                End Function}
    End Function

    Private Shared Sub MakeInputFiles(ByVal d As Driver)
        ' The inputs form refuses a CALPUFF file that does not exist, so each name that is browsed
        ' later is first created as an empty file.
        For Each name In {"a.con", "b.con", "met.dat"}
            File.WriteAllText(d.InDir(name), "")
        Next
    End Sub

    <Fact>
    Public Sub StartShowsTheSummaryFromCalproCfg()
        Using d = Start()
            Assert.Equal("Untitled.inp - POSTUTIL", d.Form.Text)
            ' With no file opened, the labels show paths under the test directory, a list file
            ' there, and "..." for each unset data, background and species label.
            Assert.Equal({d.Dir, d.InDir("postutil.exe"), d.InDir("params.txt"), d.Dir & "\postutil.lst", "...", "...", "...", "..."}, _
                {"CurrentDirectoryLabel", "ExeFileLabel", "ParamFileLabel", "ListFileLabel", "DataFileLabel", "BackgroundFileLabel", "SpeciesProcessedLabel", "SpeciesWrittenOutLabel"}.Select(Function(n) d.Text(n)))
            Assert.Equal(Today.Year.ToString, d.Text("StartYearLabel"))
            ' Extra Options stays disabled until the inputs are accepted with ammonia processing
            ' on.
            Assert.False(d.Ctl(Of ToolStripMenuItem)("XtraOptionsToolStripMenuItem").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub EveryFormSavesAndOpensBackTwice()
        Using d = Start()
            MakeInputFiles(d)
            d.Click("IinputsToolStripMenuItem", Inputs(d, "OK"))
            Assert.True(d.Ctl(Of ToolStripMenuItem)("XtraOptionsToolStripMenuItem").Enabled)
            d.Click("SpeciesInfoToolStripMenuItem", Species("OK"))
            d.Click("XtraOptionsToolStripMenuItem", Extra(d, "OK"))
            Dim saved As String = ""
            ' The first round restarts the program before opening; the second reopens the same
            ' file in the running program, so a second read must not add to what the first read
            ' left in the forms.
            For Each i In {1, 2}
                If i = 1 Then SaveAndOpenBack(d) Else d.Click("MenuOpenFile", d.InDir("postutil.inp"))
                saved = File.ReadAllText(d.InDir("postutil.inp"))
                Assert.EndsWith("postutil.inp - POSTUTIL", d.Form.Text)
                ' The period runs from hour 5 of the first date to hour 7 two days later, and 2
                ' days of 24 hours plus 2 hours gives 50.
                Assert.Equal({"2009", "1", "2", "5", "50", "SO2, NO3", "SUM", "SO2, SUM", d.InDir("out.dat")}, _
                    {"StartYearLabel", "StartMonthLabel", "StartDayLabel", "StartHourLabel", "PeriodLengthLabel", "SpeciesProcessedLabel", "SpeciesComputedLabel", "SpeciesWrittenOutLabel", "DataFileLabel"}.Select(Function(n) d.Text(n)))
                Dim shown As New List(Of String)
                ' Read collects the listed controls' values into shown and then presses Cancel, so
                ' nothing is changed on the form.
                d.Click("IinputsToolStripMenuItem", Driver.Read(shown, "Cancel", "ProjectTitleBox", "StartDateBox", "StartHourBox", "EndDateBox", "EndHourBox", "PeriodLengthBox", "CalpuffFilesTable", _
                    "YesLowerCaseButton", "YesStopRunIfDuplicatesButton", "YesAmoniaProcessButton", "cboGasPartPhaseModel", "ModelLayerBox", "SelectButton"))
                ' The CALPUFF files come back as b.con before a.con, the same order the scaling
                ' rows show.
                Assert.Equal({"Run one" & vbCrLf & "second line" & vbCrLf & "third line", "02 January 2009", "5", "04 January 2009", "7", "50", "b.con,a.con", _
                    "True", "True", "True", "ISORROPIA", "2", "Ignore All"}, shown)
                shown.Clear()
                Dim grids As New List(Of String)
                d.Click("SpeciesInfoToolStripMenuItem", Function(f)
                                                             ' Each table adds one string per column to grids, in
                                                             ' the order the tables are listed.
                                                             For Each n In {"SpeciesToBeProcessedTable", "SpeciesToBeWrittenOutTable", "SpeciesToBecomputedTable", "FileToBeScaledTable"}
                                                                 Dim t = Driver.Find(Of DataGridView)(f, n)
                                                                 grids.AddRange(Enumerable.Range(0, t.ColumnCount).Select(Function(c) Driver.Cells(t, c)))
                                                             Next
                                                             Return "Cancel"
                                                         End Function)
                ' Species come back in lower case, and the scaling rows pair b.con and a.con with
                ' so2 and no3 in turn while keeping A values 2 to 5 and B 0.5.
                Assert.Equal({"so2,no3", "so2,sum", "sum", "1", "0.5", _
                    "b.con,b.con,a.con,a.con", "so2,no3,so2,no3", "2,3,4,5", "0.5,0.5,0.5,0.5"}, grids)
                d.Click("XtraOptionsToolStripMenuItem", Function(f)
                                                             Dim monthly = Driver.Find(Of DataGridView)(f, "MonthlyNH3Table")
                                                             shown.AddRange(Enumerable.Range(0, 12).Select(Function(m) CStr(monthly(m, 0).Value)))
                                                             ' The twelve months are read first; Read then
                                                             ' appends the CALMET file and three option buttons,
                                                             ' and its returned function presses Cancel.
                                                             Return Driver.Read(shown, "Cancel", "CalmetFilesTable", "OneSourceGroupButton", "MonthlyaveragedAndFileConcentrationButton", "TNH3Button")(f)
                                                         End Function)
                Assert.Equal(Enumerable.Range(1, 12).Select(Function(m) CStr(m)).Concat({"met.dat", "True", "True", "True"}), shown)
            Next
            ' The text saved in the last round holds all twelve months as a single comma-separated
            ' BCKTNH3 list.
            Assert.Contains("! BCKTNH3 = 1,2,3,4,5,6,7,8,9,10,11,12  !", saved)
        End Using
    End Sub

    <Fact>
    Public Sub SequentialGoesFromInputsToSpeciesToExtraOptionsAndBack()
        Using d = Start()
            MakeInputFiles(d)
            Dim steps As New List(Of String)
            ' Visit records the name of each form it is handed and presses the given button, so
            ' the order of the visited forms can be checked.
            Dim Visit As Func(Of String, Func(Of Form, String)) = Function(button) Function(f)
                                                                                    steps.Add(f.Name)
                                                                                    Return button
                                                                                End Function
            ' The answers run: Inputs ending in Next, Species with Next, then the Extra options
            ' browse and met.dat, with Previous going back to Species; Visit records that form and
            ' presses Next, then records Extra options and presses Terminate.
            d.Click("SequentialToolStripMenuItem", Inputs(d, "Next").Concat({Species("Next")}).Concat(Extra(d, "Previous")).Concat({Visit("Next"), Visit("Terminate")}).ToArray())
            ' Only the two Visit calls add names, so the list is the species form followed by the
            ' extra options form.
            Assert.Equal({"frmSpeciesInfoPOSTUTIL", "frmXtraOptionsPOSTUTIL"}, steps)
            ' After Terminate only the main form is still visible.
            Assert.Equal({d.Form}, Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible))
            Assert.Equal("SO2, NO3", d.Text("SpeciesProcessedLabel"))
            d.Click("MenuSaveFile", d.InDir("postutil.inp"))
            Dim saved As String = File.ReadAllText(d.InDir("postutil.inp"))
            ' Saving after the sequence keeps the options set during it, the monthly list
            ' included.
            Assert.Contains("! NH3TYP = 1  !", saved)
            Assert.Contains("! BCKTNH3 = 1,2,3,4,5,6,7,8,9,10,11,12  !", saved)
            Assert.True(d.Form.Enabled)
        End Using
    End Sub

    ''' <summary>Inputs with ammonia processed (and a period of one hour), which enables the extra options.</summary>
    Private Shared Sub ProcessAmmonia(ByVal d As Driver)
        d.Click("IinputsToolStripMenuItem", Function(f)
                                                Driver.Find(Of NumericUpDown)(f, "EndHourBox").Value = 1
                                                Driver.Find(Of RadioButton)(f, "YesAmoniaProcessButton").Checked = True
                                                Return "OK"
                                            End Function)
    End Sub

    <Fact>
    Public Sub SequentialEndsWithSpeciesWhenAmmoniaIsNotProcessed()
        Using d = Start()
            Dim buttons As New List(Of String)
            d.Click("SequentialToolStripMenuItem", Function(f)
                                                      ' With ammonia processing left off, an end hour of 3
                                                      ' gives a period of 3 and no extra options step.
                                                      Driver.Find(Of NumericUpDown)(f, "EndHourBox").Value = 3
                                                      Return "Next"
                                                  End Function, Function(f)
                                                                    ' Only visible buttons are recorded, and with
                                                                    ' ammonia off, Next is hidden on the species form.
                                                                    buttons.AddRange({"ButtonPrevious", "ButtonNext", "ButtonTerminate"}.Where(Function(n) Driver.Find(Of Button)(f, n).Visible))
                                                                    Return "Terminate"
                                                                End Function)
            Assert.Equal({"ButtonPrevious", "ButtonTerminate"}, buttons)
            Assert.Equal("3", d.Text("PeriodLengthLabel"))
            Assert.False(d.Ctl(Of ToolStripMenuItem)("XtraOptionsToolStripMenuItem").Enabled)
            Assert.True(d.Form.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub InputsRefuseAMissingCalpuffFileAndAnEmptyPeriod()
        Using d = Start()
            ' OK is refused for the missing file; the next answers remove it and retry for the
            ' period message, then turn the checker off, type "ten" and retry once more before
            ' Cancel.
            d.Click("IinputsToolStripMenuItem", Function(f)
                                                    Dim table = Driver.Find(Of DataGridView)(f, "CalpuffFilesTable")
                                                    table.Rows.Add("gone.con")
                                                    Return "OK"
                                                End Function, "OK", Function(f)
                                                                        Driver.Find(Of DataGridView)(f, "CalpuffFilesTable").Rows.RemoveAt(0)
                                                                        Return "OK"
                                                                    End Function, "OK", Function(f)
                                                                                            Driver.Find(Of CheckBox)(f, "ErrorCheckerBox1").Checked = False
                                                                                            Driver.Find(Of TextBox)(f, "PeriodLengthBox").Text = "ten"
                                                                                            Return "OK"
                                                                                        End Function, "OK", "Cancel")
            ' Shown indexes 1, 3 and 5 are the three refusal messages, each dismissed by "OK"
            ' before the form is tried again.
            Assert.Contains("gone.con does not exist", d.Shown(1))
            Assert.Contains("must be smaller", d.Shown(3))
            ' With the checker off, a period that is not a number is still refused.
            Assert.Contains("Period lenght format is not correct", d.Shown(5))
            ' Cancel leaves the inputs unaccepted, so Extra Options stays disabled.
            Assert.False(d.Ctl(Of ToolStripMenuItem)("XtraOptionsToolStripMenuItem").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub SpeciesRefuseAnUnknownWrittenSpeciesAndANegativeFactor()
        Using d = Start()
            d.Click("SpeciesInfoToolStripMenuItem", Function(f)
                                                        ' NO2 is written out without being processed, so OK
                                                        ' is refused; the retry swaps it for SUM but gives a
                                                        ' computed factor of -1, which is refused as well.
                                                        Driver.Find(Of DataGridView)(f, "SpeciesToBeProcessedTable").Rows.Add("SO2")
                                                        Driver.Find(Of DataGridView)(f, "SpeciesToBeWrittenOutTable").Rows.Add("NO2")
                                                        Return "OK"
                                                    End Function, "OK", Function(f)
                                                                            Driver.Find(Of DataGridView)(f, "SpeciesToBeWrittenOutTable").Rows.Add("SUM")
                                                                            Driver.Find(Of DataGridView)(f, "SpeciesToBeWrittenOutTable").Rows.RemoveAt(0)
                                                                            Driver.Find(Of DataGridView)(f, "SpeciesToBecomputedTable").Rows.Add("SUM", "-1")
                                                                            Return "OK"
                                                                        End Function, "OK", "Cancel")
            Assert.Contains("NO2 is not in the species to be processed", d.Shown(1))
            Assert.Contains("msut be non negative", d.Shown(3))
            ' Cancel after both refusals leaves the summary's species label unset.
            Assert.Equal("...", d.Text("SpeciesProcessedLabel"))
        End Using
    End Sub

    <Fact>
    Public Sub Met1dFileThen2dFilesSaveAndOpenBack()
        Using d = Start()
            For Each name In {"met1d.dat", "rh.dat", "t.dat", "rho.dat"}
                File.WriteAllText(d.InDir(name), "")
            Next
            ProcessAmmonia(d)
            ' The 1-D file is browsed and accepted before the first save.
            d.Click("XtraOptionsToolStripMenuItem", "BrwoseMet1dFileButton", d.InDir("met1d.dat"), "OK")
            SaveAndOpenBack(d)
            Dim shown As New List(Of String)
            ' Browse2d makes the cell in the given column current and empties the 1-D box before
            ' pressing the 2-D browse, so each browse fills one column.
            Dim Browse2d As Func(Of Integer, Func(Of Form, String)) = Function(col) Function(f)
                                                                                        Dim t = Driver.Find(Of DataGridView)(f, "Met2dFilesTable")
                                                                                        t.CurrentCell = t(col, 0)
                                                                                        Driver.Find(Of TextBox)(f, "Met1dFileTexBox").Text = ""
                                                                                        Return "Browse2dMetfilesButton"
                                                                                    End Function
            ' Reading the 1-D box after the first reopen puts its full path first in shown.
            d.Click("XtraOptionsToolStripMenuItem", Driver.Read(shown, "Cancel", "Met1dFileTexBox"))
            d.Click("XtraOptionsToolStripMenuItem", Browse2d(0), d.InDir("rh.dat"), Browse2d(1), d.InDir("t.dat"), Browse2d(2), d.InDir("rho.dat"), "OK")
            SaveAndOpenBack(d)
            d.Click("XtraOptionsToolStripMenuItem", Function(f)
                                                        Dim t = Driver.Find(Of DataGridView)(f, "Met2dFilesTable")
                                                        ' The three 2-D columns come back as file names
                                                        ' without a directory, unlike the 1-D entry read
                                                        ' earlier.
                                                        shown.AddRange(Enumerable.Range(0, 3).Select(Function(c) Driver.Cells(t, c)))
                                                        Return "Cancel"
                                                    End Function)
            Assert.Equal({d.InDir("met1d.dat"), "rh.dat", "t.dat", "rho.dat"}, shown)
            ' With the three 2-D files saved, the file carries METFM = 2.
            Assert.Contains("! METFM   = 2 !", File.ReadAllText(d.InDir("postutil.inp")))
        End Using
    End Sub

    <Fact>
    Public Sub MonthlyBackgroundLeftAtItsDefaultIsWrittenAsOneValueAndOpensBack()
        Using d = Start()
            ProcessAmmonia(d)
            d.Click("XtraOptionsToolStripMenuItem", Function(f)
                                                        ' The checker is turned off so the monthly table can
                                                        ' be accepted at its default without being filled.
                                                        Driver.Find(Of CheckBox)(f, "ErrorCheckerBox3").Checked = False
                                                        Driver.Find(Of RadioButton)(f, "MonthlyAverageConcentrationAloneButton").Checked = True
                                                        Return "OK"
                                                    End Function)
            SaveAndOpenBack(d)
            ' A monthly table left at its default is saved as the single value -999.
            Assert.Contains("! BCKNH3 = -999  !", File.ReadAllText(d.InDir("postutil.inp")))
            Dim shown As New List(Of String)
            d.Click("XtraOptionsToolStripMenuItem", Function(f)
                                                        ' Column 11 is the twelfth month, which the single
                                                        ' saved value also fills.
                                                        shown.Add(CStr(Driver.Find(Of DataGridView)(f, "MonthlyNH3Table")(11, 0).Value))
                                                        Return Driver.Read(shown, "Cancel", "MonthlyAverageConcentrationAloneButton", "NH3Button")(f)
                                                    End Function)
            Assert.Equal({"-999", "True", "True"}, shown)
        End Using
    End Sub

    <Fact>
    Public Sub BackgroundFileSavesAndOpensBack()
        Using d = Start()
            File.WriteAllText(d.InDir("bck.dat"), "")
            ProcessAmmonia(d)
            d.Click("XtraOptionsToolStripMenuItem", Function(f)
                                                        Driver.Find(Of CheckBox)(f, "ErrorCheckerBox3").Checked = False
                                                        ' The background-file option is answered by browsing
                                                        ' to bck.dat and then pressing OK.
                                                        Driver.Find(Of RadioButton)(f, "BackgroundandConcentratiofileButton").Checked = True
                                                        Return "BrowseBackgroundFileButton"
                                                    End Function, d.InDir("bck.dat"), "OK")
            SaveAndOpenBack(d)
            ' After reopening, the summary label shows the background file's full path.
            Assert.Equal(d.InDir("bck.dat"), d.Text("BackgroundFileLabel"))
            Dim shown As New List(Of String)
            d.Click("XtraOptionsToolStripMenuItem", Driver.Read(shown, "Cancel", "BackgroundandConcentratiofileButton", "BackgroundFileTextBox"))
            Assert.Equal({"True", d.InDir("bck.dat")}, shown)
        End Using
    End Sub

    <Fact>
    Public Sub ExtraOptionsLeaveTheHiddenMonthlyValuesUncheckedForNoBackground()
        Using d = Start()
            File.WriteAllText(d.InDir("met.dat"), "")
            ProcessAmmonia(d)
            ' Only the first answer from Extra is used, to browse met.dat; the next function then
            ' picks monthly averages alone and no background.
            d.Click("XtraOptionsToolStripMenuItem", Extra(d, "OK")(0), d.InDir("met.dat"), Function(f)
                                                                                           Driver.Find(Of RadioButton)(f, "MonthlyAverageConcentrationAloneButton").Checked = True
                                                                                           Driver.Find(Of RadioButton)(f, "NoBackgroundUsedButton").Checked = True
                                                                                           Return "OK"
                                                                                       End Function)
            d.Click("MenuSaveFile", d.InDir("postutil.inp"))
            ' NH3TYP is saved as 0 when no background is used, even though monthly averages were
            ' selected.
            Assert.Contains("! NH3TYP = 0  !", File.ReadAllText(d.InDir("postutil.inp")))
        End Using
    End Sub

    <Fact>
    Public Sub OpenRefusesABadCountThenReadsRepeatedMonthsAndTheHourBeforeISHR()
        Using d = Start()
            ' Three lines come before the NFILES line, and its value x is not a number, so the
            ' open is refused.
            File.WriteAllText(d.InDir("bad.inp"), "a" & vbCrLf & "b" & vbCrLf & "c" & vbCrLf & "! NFILES = x !" & vbCrLf)
            d.Click("MenuOpenFile", d.InDir("bad.inp"), "OK")
            Assert.Contains("Unable to read the number of Calpuff files", d.Shown(1))
            ' The title still says Untitled, so nothing was taken from the refused file.
            Assert.Equal("Untitled.inp - POSTUTIL", d.Form.Text)
            ' The hand-written file starts at ISHR 0 on the first day of the year, and it gives
            ' BCKNH3 as eight values followed by a repeat count.
            File.WriteAllText(d.InDir("hand.inp"), "a" & vbCrLf & "b" & vbCrLf & "c" & vbCrLf & String.Join(vbCrLf, _
                {"! ISYR = 2011 !", "! ISMO = 1 !", "! ISDY = 1 !", "! ISHR = 0 !", "! NPER = 2 !", "! MNITRATE = 1 !", "! NH3TYP = 3 !", _
                 "! BCKNH3 = 1., 1., 1., 1.1, 1.4, 1.3, 1.3, 1.2, 4*1. !"}) & vbCrLf)
            d.Click("MenuOpenFile", d.InDir("hand.inp"))
            ' ISHR 0 is read as hour 23 of the day before, so day 1, month 1 of 2011 shows as
            ' 2010, month 12, day 31, hour 23.
            Assert.Equal({"2010", "12", "31", "23", "2"}, {"StartYearLabel", "StartMonthLabel", "StartDayLabel", "StartHourLabel", "PeriodLengthLabel"}.Select(Function(n) d.Text(n)))
            Dim months As New List(Of String)
            Dim readMonths As Func(Of Form, Object) = Function(f)
                                                          Dim monthly = Driver.Find(Of DataGridView)(f, "MonthlyNH3Table")
                                                          months.AddRange(Enumerable.Range(0, 12).Select(Function(m) CStr(monthly(m, 0).Value)))
                                                          Return "Cancel"
                                                      End Function
            d.Click("XtraOptionsToolStripMenuItem", readMonths)
            ' The eight listed values plus 4*1. expand to twelve months, the last four being 1.
            Assert.Equal({"1", "1", "1", "1.1", "1.4", "1.3", "1.3", "1.2", "1", "1", "1", "1"}, months)
            ' One value stands for all twelve months, and a repeat count may come before other values.
            For Each background As String In {"2.", "2*1.5, 1.1, 9*1."}
                ' Each variant replaces the whole BCKNH3 value list, and the months read after
                ' each open are appended to months.
                File.WriteAllText(d.InDir("more.inp"), File.ReadAllText(d.InDir("hand.inp")).Replace("1., 1., 1., 1.1, 1.4, 1.3, 1.3, 1.2, 4*1.", background))
                d.Click("MenuOpenFile", d.InDir("more.inp"))
                d.Click("XtraOptionsToolStripMenuItem", readMonths)
            Next
            ' Past the first twelve values, "2." alone fills all twelve months with 2, and "2*1.5,
            ' 1.1, 9*1." expands to 1.5, 1.5, 1.1 and nine 1s, which is again twelve.
            Assert.Equal({"2", "2", "2", "2", "2", "2", "2", "2", "2", "2", "2", "2", "1.5", "1.5", "1.1", "1", "1", "1", "1", "1", "1", "1", "1", "1"}, months.Skip(12))
        End Using
    End Sub

    <Fact>
    Public Sub NewAsksToSaveEditsThenStartsAgain()
        Using d = Start()
            ProcessAmmonia(d)
            ' No discards the ammonia edit, so the period returns to 0 and Extra Options is
            ' disabled again.
            d.Click("MenuNewFile", "No")
            Assert.Contains("have been changed", d.Shown.Last())
            Assert.Equal("0", d.Text("PeriodLengthLabel"))
            Assert.False(d.Ctl(Of ToolStripMenuItem)("XtraOptionsToolStripMenuItem").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub SystemParametersShowOnTheSummaryAndExitSavesAndWritesThemToCalproCfg()
        Using d = Start()
            File.WriteAllText(d.InDir("other.exe"), "")
            ' The browsed other.exe must exist, and OK on the system parameters form updates the
            ' exe label on the summary.
            d.Click("SystemParametersToolStripMenuItem", "BrowseExeFileButton", d.InDir("other.exe"), "OK")
            Assert.Equal(d.InDir("other.exe"), d.Text("ExeFileLabel"))
            ' Yes on exit asks for a path because the file is untitled, and both the save and the
            ' CALPRO.CFG write happen before the form is disposed.
            d.Click("MenuExitFile", "Yes", d.InDir("postutil.inp"))
            Assert.True(d.Form.IsDisposed)
            Assert.True(File.Exists(d.InDir("postutil.inp")))
            Dim cfg As String = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CALPRO.CFG"))
            Assert.Contains("POSTUTIL_EXE = " & d.InDir("other.exe"), cfg)
            Assert.Contains("WorkDir = " & d.Dir, cfg)
        End Using
    End Sub

    <Fact>
    Public Sub ChangeWorkingDirectoryMovesTheListFileAndWritesCalproCfg()
        Using d = Start()
            Dim work As String = d.InDir("work")
            Directory.CreateDirectory(work)
            ' The path answers the folder dialog, and the summary and CALPRO.CFG both take the new
            ' folder.
            d.Click("MenuSetWorkingDir", work)
            Assert.Equal(work, d.Text("CurrentDirectoryLabel"))
            Assert.Contains("WorkDir = " & work, File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CALPRO.CFG")))
            d.Click("MenuSaveFile", Path.Combine(work, "postutil.inp"))
            ' The list-file path in the saved control file follows the new working folder.
            Assert.Contains("! UTLLST =" & work & "\postutil.lst", File.ReadAllText(Path.Combine(work, "postutil.inp")))
        End Using
    End Sub

    <Fact>
    Public Sub RunSavesAndWritesTheBatchFile()
        Using d = Start()
            ' Run on an empty setup saves it first, with zero CALPUFF files, and then shows a
            ' message answered by OK.
            d.Click("RunPOSTUTILToolStripMenuItem", d.InDir("postutil.inp"), "OK")
            Assert.Contains("! NFILES  = 0   !", File.ReadAllText(d.InDir("postutil.inp")))
            ' The batch line quotes the POSTUTIL executable and names the saved control file after
            ' it.
            Assert.Contains(d.InDir("postutil.exe") & """ " & d.InDir("postutil.inp"), d.RunBatch("run_postutil.bat", "postutil.exe"))
        End Using
    End Sub

    <Fact>
    Public Sub ViewFileAndHelpAndAbout()
        Using d = Start()
            d.ViewsInTheEditor("ViewFileToolStripMenuItem")
            ' Without a manual in the test folder, Help reports it cannot be found, and About
            ' names the program.
            d.Click("POSTUTILManualToolStripMenuItem", "OK")
            Assert.Contains("can not be found", d.Shown(1))
            d.Click("AboutPOSTUTILMenuItem", "OK")
            Assert.Contains("POSTUTIL", d.Shown(2))
        End Using
    End Sub
End Class
