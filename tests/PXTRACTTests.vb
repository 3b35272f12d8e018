' Tests that drive the PXTRACT main form through a Driver, one fresh form per test, disposed by
' the Using block. They check the default paths and Julian-day boxes, the browse buttons, saving
' an input file and opening it back, the prompts on New and Exit, the Run button's input and batch
' files, and the view, help and about menus. Start is the only place the form is built, so every
' test begins from the same defaults.
Imports System.IO

Public Class PXTRACTTests

    Private Shared Function Start() As Driver
        Return New Driver("PXTRACT", Function(d) New PXTRACT.frmMain())
    End Function

    <Fact>
    Public Sub StartShowsCalproCfgAndTheDatesJulianDays()
        Using d = Start()
            ' The working folder starts as the driver's folder, and the other three paths are
            ' derived from it.
            Assert.Equal(d.Dir, d.Text("CurrentDirectory"))
            Assert.Equal(d.InDir("pxtract.exe"), d.Text("ExecutableFile"))
            Assert.Equal(d.InDir("params.txt"), d.Text("ParameterFile"))
            ' Built by plain concatenation rather than InDir; the browse test shows this path
            ' follows the working folder.
            Assert.Equal(d.Dir & "\pxtract.lst", d.Text("ListOutputFile"))
            d.Ctl(Of DateTimePicker)("StartDateBox").Value = New Date(2020, 2, 3)
            ' Julian day of the start date: 31 days of January plus 3 gives 34.
            Assert.Equal("34", d.Text("JulianDayStart"))
        End Using
    End Sub

    <Fact>
    Public Sub BrowseButtonsFillTheirBoxes()
        Using d = Start()
            Dim work As String = d.InDir("work")
            Directory.CreateDirectory(work)
            d.Browse("BrowseFolder", "CurrentDirectory", work)
            ' Choosing a new working folder moves the list output file into it.
            Assert.Equal(work & "\pxtract.lst", d.Text("ListOutputFile"))
            d.Browse("BrowseExe", "ExecutableFile", d.InDir("pxtract.exe"))
            d.Browse("BrowsePmt", "ParameterFile", d.InDir("params.txt"))
            d.Browse("BrowseInp", "DataOutputFileBox", d.InDir("edit.sh"))
        End Using
    End Sub

    <Fact>
    Public Sub StationCodesAndPeriodSaveAndOpenBack()
        Using d = Start()
            d.Ctl(Of RadioButton)("ExtractSpecifiedStationsButton").Checked = True
            Dim grid = d.Ctl(Of DataGridView)("StationsCodesList")
            Assert.True(grid.Enabled)
            Assert.Equal("Station(s) code", grid.Columns(0).HeaderText)
            grid.Rows.Add("412797")
            grid.Rows.Add("412798")
            d.Ctl(Of DateTimePicker)("StartDateBox").Value = New Date(2020, 1, 5)
            d.Ctl(Of DateTimePicker)("EndDateBox").Value = New Date(2020, 2, 10)
            ' An empty file serves here; the test checks only that its path comes back as PRECDAT.
            File.WriteAllText(d.InDir("td3240.dat"), "")
            d.SetText("DataOutputFileBox", d.InDir("td3240.dat"))
            d.Click("MenuSaveFile", d.InDir("pxtract.inp"))
            Dim saved As String = File.ReadAllText(d.InDir("pxtract.inp"))
            ' Two codes were added, so NSTA is 2.
            Assert.Contains("! NSTA = 2  !", saved)
            ' One IDSTN entry a code: the grid's empty new row is not written.
            Assert.Equal(2, saved.Split({"! IDSTN ="}, StringSplitOptions.None).Length - 1)

            d.Click("MenuNewFile")
            ' Cleared here so the rows checked after Open come only from the saved file.
            grid.Rows.Clear()
            d.Click("MenuOpenFile", d.InDir("pxtract.inp"))
            Assert.True(d.Ctl(Of RadioButton)("ExtractSpecifiedStationsButton").Checked)
            ' Codes return as integers, and the grid's new row is skipped.
            Assert.Equal({412797, 412798}, grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CInt(r.Cells(0).Value)))
            Assert.Equal(New Date(2020, 1, 5), d.Ctl(Of DateTimePicker)("StartDateBox").Value.Date)
            Assert.Equal(New Date(2020, 2, 10), d.Ctl(Of DateTimePicker)("EndDateBox").Value.Date)
            ' 31 days of January plus 10 gives 41.
            Assert.Equal("41", d.Text("JulianDayEnd"))
            ' File names come back as they were written, so the next Save writes them again.
            d.Click("MenuSaveAsFile", d.InDir("again.inp"))
            Assert.Contains("! PRECDAT = " & d.InDir("td3240.dat") & " !", File.ReadAllText(d.InDir("again.inp")))
        End Using
    End Sub

    <Fact>
    Public Sub AllStationsInFileSavesAsAndOpensBack()
        Using d = Start()
            d.Ctl(Of RadioButton)("ExtractAllStationsInStatesButton").Checked = True
            Assert.Equal("State(s) code", d.Ctl(Of DataGridView)("StationsCodesList").Columns(0).HeaderText)
            d.Ctl(Of RadioButton)("ExtractAllStationsInFileButton").Checked = True
            Assert.False(d.Ctl(Of DataGridView)("StationsCodesList").Enabled)
            d.Click("MenuSaveAsFile", d.InDir("all.inp"))
            ' All stations in the file writes a station count of zero.
            Assert.Contains("! NSTA = 0 !", File.ReadAllText(d.InDir("all.inp")))
            d.Ctl(Of RadioButton)("ExtractSpecifiedStationsButton").Checked = True
            ' The choice is switched away first, so the check below proves that Open restored it.
            d.Click("MenuOpenFile", d.InDir("all.inp"))
            Assert.True(d.Ctl(Of RadioButton)("ExtractAllStationsInFileButton").Checked)
        End Using
    End Sub

    <Fact>
    Public Sub NewAsksToSaveAnOpenedFileThenResets()
        Using d = Start()
            d.Ctl(Of RadioButton)("ExtractAllStationsInFileButton").Checked = True
            d.Click("MenuSaveFile", d.InDir("pxtract.inp"))
            d.Click("MenuOpenFile", d.InDir("pxtract.inp"))
            ' A change after Open makes New ask whether to save; "No" discards the change.
            d.Ctl(Of DateTimePicker)("StartDateBox").Value = New Date(2001, 1, 1)
            d.Click("MenuNewFile", "No")
            Assert.Contains("have been changed", d.Shown(2))
            Assert.Equal("Untitled -PXTRACT", d.Form.Text)
            ' After the reset the start date is back at today's date.
            Assert.Equal(Date.Today, d.Ctl(Of DateTimePicker)("StartDateBox").Value.Date)
        End Using
    End Sub

    <Fact>
    Public Sub ExitWithYesSavesTheChanges()
        Using d = Start()
            d.Ctl(Of RadioButton)("ExtractAllStationsInFileButton").Checked = True
            d.Click("MenuSaveFile", d.InDir("pxtract.inp"))
            d.Click("MenuOpenFile", d.InDir("pxtract.inp"))
            d.Ctl(Of RadioButton)("ConvertToUpperCaseButtonYes").Checked = True
            ' "Yes" saves before closing, so the file on disk holds the change.
            d.Click("MenuExitFile", "Yes")
            Assert.True(d.Form.IsDisposed)
            ' Converting to upper case is saved as LCFILES = F.
            Assert.Contains("! LCFILES = F !", File.ReadAllText(d.InDir("pxtract.inp")))
        End Using
    End Sub

    <Fact>
    Public Sub RunAfterNewSavesAndWritesTheBatchFileInTheWorkingFolder()
        Using d = Start()
            d.Ctl(Of RadioButton)("ExtractAllStationsInFileButton").Checked = True
            ' The batch file is started last; there is no Windows shell here to run it.
            d.Click("RunButton", d.InDir("pxtract.inp"), "OK")
            Assert.True(File.Exists(d.InDir("pxtract.inp")))
            ' The batch file holds the quoted executable path followed by the input file path.
            Assert.Contains(d.InDir("pxtract.exe") & """ " & d.InDir("pxtract.inp"), d.RunBatch("run_pxtract.bat", "pxtract.exe"))
        End Using
    End Sub

    <Fact>
    Public Sub RunCreatesAMissingWorkingFolderAndWorksThere()
        Using d = Start()
            ' A working folder that cannot be created must be refused before the valid case is
            ' tried.
            d.RefusesAFolderThatCannotBeMade("RunButton")
            Dim work As String = d.InDir("new")
            ' This folder is not created by the test; Run has to make it.
            d.SetText("CurrentDirectory", work)
            d.Ctl(Of RadioButton)("ExtractAllStationsInFileButton").Checked = True
            ' "Yes" agrees to create the folder, and the input file is saved inside it.
            d.Click("RunButton", "Yes", Path.Combine(work, "pxtract.inp"), "OK")
            Assert.True(File.Exists(Path.Combine(work, "run_pxtract.bat")))
            ' The list output path follows the new working folder.
            Assert.Equal(work & "\pxtract.lst", d.Text("ListOutputFile"))
        End Using
    End Sub

    <Fact>
    Public Sub ViewFileOpensTheChosenFileInTheEditor()
        Using d = Start()
            d.ViewsInTheEditor("ViewFileToolStripMenuItem")
        End Using
    End Sub

    <Fact>
    Public Sub HelpAndAbout()
        Using d = Start()
            d.Click("HelpManualToolStripMenuItem", "OK")
            ' The help file is absent from the test folder, so a not-found message is shown.
            Assert.Contains("PXTRACTHelp.chm can not be found", d.Shown(0))
            d.Click("AboutMenuItem", "OK")
            Assert.Contains("PXTRACT", d.Shown(1))
        End Using
    End Sub
End Class
