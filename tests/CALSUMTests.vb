Imports System.IO

Public Class CALSUMTests

    ''' <summary>
    ''' Each test gets a fresh CALSUM MainForm through its own Driver.
    ''' </summary>
    Private Shared Function Start() As Driver
        Return New Driver("CALSUM", Function(d) New CALSUM.MainForm())
    End Function

    ''' <summary>Sets the species number and puts the given (existing) CALPUFF files in the grid through Insert Files.</summary>
    Private Shared Function WithFiles(ByVal d As Driver, ByVal species As String, ByVal ParamArray names() As String) As DataGridView
        ' The species number must be set first, because the grid stays disabled until it is.
        d.SetText("SpeciesNumberBox", species)
        Dim grid = d.Ctl(Of DataGridView)("CalpuffFilesTable")
        Dim paths = names.Select(Function(n) d.InDir(n)).ToArray()
        ' The doc comment asks for existing files, so each one is created empty before the dialog
        ' returns it.
        For Each p In paths
            File.WriteAllText(p, "")
        Next
        ' All paths go into one dialog answer joined by "|", inserted at row 0. The next test
        ' shows they land in reverse order.
        grid.CurrentCell = grid(0, 0)
        d.Click("InsertFileButton", String.Join("|", paths))
        Return grid
    End Function

    <Fact>
    Public Sub StartShowsCalproCfgWithTheGridOff()
        Using d = Start()
            Assert.Equal(d.Dir, d.Text("WorkingDirBox"))
            Assert.Equal(d.InDir("calsum.exe"), d.Text("ExeFileBox"))
            Assert.Equal(d.InDir("params.txt"), d.Text("ParamFileBox"))
            Assert.Equal("Untitled.inp - CALSUM", d.Form.Text)
            ' The grid is off until a species number is given.
            Assert.False(d.Ctl(Of DataGridView)("CalpuffFilesTable").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub SpeciesNumberGivesTheCoefficientColumns()
        Using d = Start()
            d.SetText("SpeciesNumberBox", "2")
            Dim grid = d.Ctl(Of DataGridView)("CalpuffFilesTable")
            Assert.True(grid.Enabled)
            ' Each species adds an A and a B coefficient column after the file column. So 2
            ' species give 1 + 2 × 2 = 5 columns, with the headers in this order.
            Assert.Equal({"Species 1 Coeff A", "Species 1 Coeff B", "Species 2 Coeff A", "Species 2 Coeff B"}, _
                         grid.Columns.Cast(Of DataGridViewColumn).Skip(1).Select(Function(c) c.HeaderText))
            ' A value that is not a number leaves the columns as they were, still 5.
            d.SetText("SpeciesNumberBox", "x")
            Assert.Equal(5, grid.ColumnCount)
        End Using
    End Sub

    <Fact>
    Public Sub AFileTypedIntoTheGridSavesAnywayThenTakesMoreSpecies()
        Using d = Start()
            d.SetText("SpeciesNumberBox", "1")
            Dim grid = d.Ctl(Of DataGridView)("CalpuffFilesTable")
            File.WriteAllText(d.InDir("a.con"), "")
            grid.CurrentCell = grid(0, 0)
            ' The file name is typed through the cell's editing control and committed, as a user
            ' edit would be. This bypasses Insert Files, so the coefficient cells stay empty.
            grid.BeginEdit(True)
            grid.EditingControl.Text = d.InDir("a.con")
            grid.NotifyCurrentCellDirty(True)
            grid.EndEdit()
            ' The answers are "OK" twice and then the save path. The first message, about missing
            ' coefficients, does not stop the file from being written.
            d.Click("SaveToolStripMenuItem", "OK", "OK", d.InDir("calsum.inp"))
            Assert.Contains("is missing", d.Shown(0))
            ' Each input file is saved as "path - INPUT file name".
            Assert.Contains(d.InDir("a.con") & " - INPUT file name", File.ReadAllText(d.InDir("calsum.inp")))
            d.SetText("SpeciesNumberBox", "2")
            ' The grid is drawn to a bitmap before its values are read. The expected line then
            ' holds 1 and 0 for both species, four values in all after the file.
            grid.DrawToBitmap(New Bitmap(grid.Width, grid.Height), New Rectangle(0, 0, grid.Width, grid.Height))
            Assert.Equal({d.InDir("a.con") & " 1 0 1 0"}, Lines(grid))
        End Using
    End Sub

    <Fact>
    Public Sub InsertFilesAddsEachNewFileWithUnitCoefficients()
        Using d = Start()
            Dim grid = WithFiles(d, "1", "a.con", "b.con")
            ' Two files inserted at row 0 come out in reverse order, each with coefficient A = 1
            ' and B = 0.
            Assert.Equal({d.InDir("b.con") & " 1 0", d.InDir("a.con") & " 1 0"}, Lines(grid))
            ' Row 2 is the empty last row; inserting a.con again there leaves two file rows.
            grid.CurrentCell = grid(0, 2)
            d.Click("InsertFileButton", d.InDir("a.con"))
            Assert.Equal(2, Lines(grid).Length)
        End Using
    End Sub

    <Fact>
    Public Sub SaveAndOpenBackPathsWithDashesAndNegativeCoefficients()
        Using d = Start()
            ' The name holds " - ", the same separator the saved file puts after each path.
            ' Reading it back intact is the point of the round trip.
            Dim grid = WithFiles(d, "1", "run - 1.con")
            grid(1, 0).Value = "-2.5"
            grid(2, 0).Value = "0.5"
            d.SetText("OutputFileBox", d.InDir("sum - out.con"))
            d.Ctl(Of RadioButton)("CompressionFileYes").Checked = True
            d.SetText("ProjectTitleBox", "Title one" & vbLf & "two" & vbLf & "three")
            ' Save asks for a name the first time, and the caption then takes the saved file name.
            d.Click("SaveToolStripMenuItem", d.InDir("calsum.inp"))
            Assert.Equal("calsum.inp - CALSUM", d.Form.Text)

            ' These edits after the save must be replaced by Open. The "No" answer declines saving
            ' them before the file dialog opens.
            grid(1, 0).Value = "7"
            d.SetText("OutputFileBox", "")
            d.Click("OpenToolStripMenuItem", "No", d.InDir("calsum.inp"))
            Assert.Equal({d.InDir("run - 1.con") & " -2.5 0.5"}, Lines(grid))
            Assert.Equal(d.InDir("sum - out.con"), d.Text("OutputFileBox"))
            Assert.True(d.Ctl(Of RadioButton)("CompressionFileYes").Checked)
            ' Only the start is compared, so anything the box holds after the three CRLF lines
            ' does not matter.
            Assert.StartsWith("Title one" & vbCrLf & "two" & vbCrLf & "three" & vbCrLf, d.Text("ProjectTitleBox"))

            ' Files inserted after an Open sit beside the coefficients read from the file.
            grid.CurrentCell = grid(0, 1)
            File.WriteAllText(d.InDir("c.con"), "")
            d.Click("InsertFileButton", d.InDir("c.con"))
            ' The inserted file goes after the opened row with the default coefficients 1 and 0,
            ' beside the -2.5 and 0.5 read back.
            Assert.Equal({d.InDir("run - 1.con") & " -2.5 0.5", d.InDir("c.con") & " 1 0"}, Lines(grid))
        End Using
    End Sub

    <Fact>
    Public Sub SaveAsWritesUnderTheChosenName()
        Using d = Start()
            WithFiles(d, "1", "a.con")
            d.Click("SaveAsToolStripMenuItem", d.InDir("other.inp"))
            ' A saved file begins with the file count line, then each path with its " - INPUT file
            ' name" tag.
            Assert.StartsWith("1 - Number of files" & vbCrLf & d.InDir("a.con") & " - INPUT file name", File.ReadAllText(d.InDir("other.inp")))
            Assert.Equal("other.inp - CALSUM", d.Form.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ExitAsksToSaveTheChanges()
        Using d = Start()
            WithFiles(d, "1", "a.con")
            ' Cancel at the save question keeps the form open.
            d.Click("ExitToolStripMenuItem", "Cancel")
            Assert.False(d.Form.IsDisposed)
            ' Yes leads to the save dialog because nothing was saved yet. The form closes only
            ' after calsum.inp is written.
            d.Click("ExitToolStripMenuItem", "Yes", d.InDir("calsum.inp"))
            Assert.True(d.Form.IsDisposed)
            Assert.True(File.Exists(d.InDir("calsum.inp")))
        End Using
    End Sub

    <Fact>
    Public Sub BrowseButtonsFillTheirBoxes()
        Using d = Start()
            Dim work As String = d.InDir("work")
            Directory.CreateDirectory(work)
            ' The button name is used exactly as the form spells it.
            d.Browse("BrowseWorkDirButon", "WorkingDirBox", work)
            d.Browse("BrowseExeButton", "ExeFileBox", d.InDir("calsum.exe"))
            d.Browse("BrowseParamButton", "ParamFileBox", d.InDir("params.txt"))
            d.Browse("BrowseOutButton", "OutputFileBox", d.InDir("edit.sh"))
        End Using
    End Sub

    <Fact>
    Public Sub RunSavesCopiesToCalsumInpAndWritesTheBatchFile()
        Using d = Start()
            WithFiles(d, "1", "a.con")
            ' The batch file is started last; there is no Windows shell here to run it.
            d.Click("RunButton", d.InDir("mine.inp"), "OK")
            ' Run copies the saved control file to CALSUM.INP in the working folder with identical
            ' content.
            Assert.Equal(File.ReadAllText(d.InDir("mine.inp")), File.ReadAllText(d.InDir("CALSUM.INP")))
            d.RunBatch("run_calsum.bat", "calsum.exe")
        End Using
    End Sub

    <Fact>
    Public Sub HelpAndAbout()
        Using d = Start()
            ' With no CALSUMHelp.chm present the manual item reports it missing; About's text
            ' names the program.
            d.Click("CalsumManualToolStripMenuItem", "OK")
            Assert.Contains("CALSUMHelp.chm can not be found", d.Shown(0))
            d.Click("AboutToolStripMenuItem", "OK")
            Assert.Contains("CALSUM", d.Shown(1))
        End Using
    End Sub

    ''' <summary>The grid's rows (but its new row) as "file coefficients..." lines.</summary>
    Private Shared Function Lines(ByVal grid As DataGridView) As String()
        ' Only the empty last row is skipped. Each cell value is turned into a string with CStr
        ' and joined by spaces, e.g. a.con with 1 and 0 gives "path 1 0".
        Return grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow) _
            .Select(Function(r) String.Join(" ", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value)))).ToArray()
    End Function
End Class
