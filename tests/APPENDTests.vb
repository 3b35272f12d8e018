Imports System.IO

Public Class APPENDTests

    ''' <summary>
    ''' Start gives each test a Driver for the APPEND program whose factory makes a new MainForm.
    ''' The Using blocks dispose the Driver when each test ends.
    ''' </summary>
    Private Shared Function Start() As Driver
        Return New Driver("APPEND", Function(d) New APPEND.MainForm())
    End Function

    <Fact>
    Public Sub StartShowsCalproCfg()
        Using d = Start()
            ' At start the boxes are expected to hold the working folder of the configuration and
            ' the executable and parameter files inside it. The caption pairs the default input
            ' name with the program name.
            Assert.Equal(d.Dir, d.Text("WorkingDirBox"))
            Assert.Equal(d.InDir("append.exe"), d.Text("ExeFileBox"))
            Assert.Equal(d.InDir("params.txt"), d.Text("ParamFileBox"))
            Assert.Equal("append.inp - APPEND", d.Form.Text)
        End Using
    End Sub

    <Fact>
    Public Sub BrowseButtonsFillTheirBoxes()
        Using d = Start()
            Dim work As String = d.InDir("work")
            Directory.CreateDirectory(work)
            d.Browse("BrowseWorkDirButton", "WorkingDirBox", work)
            d.Browse("BrowseExeButton", "ExeFileBox", d.InDir("append.exe"))
            d.Browse("BrowseParamButton", "ParamFileBox", d.InDir("params.txt"))
            d.Browse("BrowseOutButton", "OutputFileBox", d.InDir("edit.sh"))
        End Using
    End Sub

    <Fact>
    Public Sub InsertFilesThenRunWritesAppendInpAndTheBatchFile()
        Using d = Start()
            Dim grid = d.Ctl(Of DataGridView)("CalpuffFilesTable")
            File.WriteAllText(d.InDir("a.con"), "")
            File.WriteAllText(d.InDir("b.con"), "")
            ' With row 0 current, the two files picked in one dialog answer (joined by "|") are
            ' inserted. The expected append.inp lists b.con before a.con, so the files end up in
            ' reverse order.
            grid.CurrentCell = grid(0, 0)
            d.Click("InsertFileButton", d.InDir("a.con") & "|" & d.InDir("b.con"))
            ' Inserting b.con again adds no row, as the file count below is 2. The RowCount of 3
            ' is the two files plus the grid's empty last row, which the current cell here points
            ' at.
            grid.CurrentCell = grid(0, 2)
            d.Click("InsertFileButton", d.InDir("b.con"))
            Assert.Equal(3, grid.RowCount)
            ' Columns 1 and 2 of each row are written as one "start, end" line after that row's
            ' file name, e.g. "0, 24" for b.con.
            grid(1, 0).Value = "0" : grid(2, 0).Value = "24"
            grid(1, 1).Value = "24" : grid(2, 1).Value = "48"
            ' The visibility option makes the first line read 2 (RH/visibility files).
            d.Ctl(Of RadioButton)("VisFileOptionBox").Checked = True
            d.SetText("OutputFileBox", d.InDir("out.con"))
            ' The LF in the title becomes separate CRLF lines in append.inp. The two empty entries
            ' at the end of the join mean the file ends in two CRLFs after "two".
            d.SetText("ProjectTitleBox", "Joined" & vbLf & "two")
            ' The batch file is started last; there is no Windows shell here to run it.
            d.Click("RunButton", "OK")
            Assert.Equal(String.Join(vbCrLf, {"2 - File type (1=conc/flux files, 2=RH/visibility files)", _
                "2 - Number of input data files", d.InDir("b.con"), "0, 24", d.InDir("a.con"), "24, 48", _
                d.InDir("out.con"), "Joined", "two", "", ""}), File.ReadAllText(d.InDir("append.inp")))
            d.RunBatch("run_APPEND.bat", "append.exe")
        End Using
    End Sub

    <Fact>
    Public Sub RunRefusesAMissingInputFile()
        Using d = Start()
            ' A row added straight to the grid skips Insert Files, so the missing file is only
            ' caught at Run. Run shows the message and writes no append.inp.
            d.Ctl(Of DataGridView)("CalpuffFilesTable").Rows.Add(d.InDir("none.con"), "0", "24")
            d.Click("RunButton", "OK")
            Assert.Contains("none.con does not exist", d.Shown(0))
            Assert.False(File.Exists(d.InDir("append.inp")))
        End Using
    End Sub

    <Fact>
    Public Sub HelpAboutAndExit()
        Using d = Start()
            ' With no help file beside the program, the manual item only reports it missing.
            d.Click("AppendManualToolStripMenuItem", "OK")
            Assert.Contains("APPENDHelp.chm can not be found", d.Shown(0))
            d.Click("AboutToolStripMenuItem", "OK")
            Assert.Contains("APPEND", d.Shown(1))
            ' No dialog answers are passed, so Exit closes the form without a save question.
            d.Click("ExitToolStripMenuItem")
            Assert.True(d.Form.IsDisposed)
        End Using
    End Sub
End Class
