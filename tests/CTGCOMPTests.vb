Imports System.IO

Public Class CTGCOMPTests

    ''' <summary>
    ''' CTGCOMP's main form is frmMain, made fresh for each Driver.
    ''' </summary>
    Private Shared Function Start() As Driver
        Return New Driver("CTGCOMP", Function(d) New CTGCOMP.frmMain())
    End Function

    <Fact>
    Public Sub StartShowsTheFoldersAndFilesOfCalproCfg()
        Using d = Start()
            ' The folder and file boxes come from CALPRO.CFG.
            Assert.Equal(d.Dir, d.Text("CurrentDirectory"))
            Assert.Equal(d.InDir("ctgcomp.exe"), d.Text("ExecutableFile"))
            Assert.Equal(d.InDir("params.txt"), d.Text("ParameterFile"))
            ' The list file defaults to ctgcomp.lst inside the working folder, joined with a
            ' backslash.
            Assert.Equal(d.Dir & "\ctgcomp.lst", d.Text("ListOutputFile"))
            ' The untitled caption has no space before the program name, unlike the captions after
            ' a save.
            Assert.Equal("Untitled -CTGCOMP", d.Form.Text)
            ' A CALPRO.CFG with LF line ends is read line by line too.
            Dim cfg As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CALPRO.CFG")
            ' The configuration beside the test binaries is rewritten in place. Restart is needed
            ' so the form reads the changed file again.
            File.WriteAllText(cfg, File.ReadAllText(cfg).Replace(vbCrLf, vbLf))
            d.Restart()
            Assert.Equal(d.InDir("ctgcomp.exe"), d.Text("ExecutableFile"))
        End Using
    End Sub

    <Fact>
    Public Sub BrowseButtonsFillTheirBoxes()
        Using d = Start()
            Dim work As String = d.InDir("work")
            Directory.CreateDirectory(work)
            d.Browse("BrowseFolder", "CurrentDirectory", work)
            ' Choosing a new working folder also moves the list file into it.
            Assert.Equal(work & "\ctgcomp.lst", d.Text("ListOutputFile"))
            d.Browse("BrowseExe", "ExecutableFile", d.InDir("ctgcomp.exe"))
            d.Browse("BrowsePmt", "ParameterFile", d.InDir("params.txt"))
            d.Browse("BrowseInp", "DataInputFileBox", d.InDir("edit.sh"))
        End Using
    End Sub

    <Fact>
    Public Sub SaveWritesTheControlFileAndOpenReadsItBack()
        Using d = Start()
            d.SetText("DataInputFileBox", d.InDir("edit.sh"))
            d.SetText("DataOutputFileBox", d.InDir("out.dat"))
            d.Ctl(Of RadioButton)("ConvertToUpperCaseButtonYes").Checked = True
            d.Click("MenuSaveFile", d.InDir("ctgcomp.inp"))
            Assert.Equal("ctgcomp.inp - CTGCOMP", d.Form.Text)
            ' The upper-case Yes option is written as LCFILES = F.
            Assert.Contains("! LCFILES = F !", File.ReadAllText(d.InDir("ctgcomp.inp")))

            ' No save question is passed: the form was just saved, so New resets at once and the
            ' output box falls back to ctgout.dat.
            d.Click("MenuNewFile")
            ' The input box is cleared so that its value after Open can only come from the file.
            d.SetText("DataInputFileBox", "")
            Assert.Equal("ctgout.dat", d.Text("DataOutputFileBox"))
            d.Click("MenuOpenFile", d.InDir("ctgcomp.inp"))
            Assert.Equal(d.InDir("edit.sh"), d.Text("DataInputFileBox"))
            Assert.Equal(d.InDir("out.dat"), d.Text("DataOutputFileBox"))
            Assert.True(d.Ctl(Of RadioButton)("ConvertToUpperCaseButtonYes").Checked)
        End Using
    End Sub

    <Fact>
    Public Sub SaveAsWritesUnderTheChosenName()
        Using d = Start()
            d.SetText("DataInputFileBox", d.InDir("edit.sh"))
            d.Click("MenuSaveAsFile", d.InDir("other.inp"))
            ' The input file is written as "! CTGFIL  = path !" with two spaces before the equals
            ' sign.
            Assert.Contains("! CTGFIL  = " & d.InDir("edit.sh") & " !", File.ReadAllText(d.InDir("other.inp")))
            Assert.Equal("other.inp - CTGCOMP", d.Form.Text)
        End Using
    End Sub

    <Fact>
    Public Sub NewAsksToSaveAnOpenedFileThenResets()
        Using d = Start()
            d.SetText("DataInputFileBox", d.InDir("edit.sh"))
            d.Click("MenuSaveFile", d.InDir("ctgcomp.inp"))
            ' Once a file is opened, the next New and Open ask whether to save the changes first.
            ' Those questions are messages 2 and 3 of this test.
            d.Click("MenuOpenFile", d.InDir("ctgcomp.inp"))
            ' Open asks too, and Cancel opens nothing.
            d.Click("MenuOpenFile", "Cancel")
            ' No discards the changes and resets the title and the output name.
            d.Click("MenuNewFile", "No")
            Assert.Contains("have been changed", d.Shown(2))
            Assert.Contains("have been changed", d.Shown(3))
            Assert.Equal("Untitled -CTGCOMP", d.Form.Text)
            Assert.Equal("ctgout.dat", d.Text("DataOutputFileBox"))
        End Using
    End Sub

    <Fact>
    Public Sub ExitWithYesSavesTheChanges()
        Using d = Start()
            d.SetText("DataInputFileBox", d.InDir("edit.sh"))
            d.Click("MenuSaveFile", d.InDir("ctgcomp.inp"))
            d.Click("MenuOpenFile", d.InDir("ctgcomp.inp"))
            d.SetText("DataInputFileBox", d.InDir("params.txt"))
            ' The file was opened, so Yes saves straight to ctgcomp.inp with no name dialog.
            d.Click("MenuExitFile", "Yes")
            Assert.True(d.Form.IsDisposed)
            Assert.Contains(d.InDir("params.txt"), File.ReadAllText(d.InDir("ctgcomp.inp")))
        End Using
    End Sub

    <Fact>
    Public Sub RunSavesAndWritesTheBatchFileInTheWorkingFolder()
        Using d = Start()
            d.SetText("DataInputFileBox", d.InDir("edit.sh"))
            ' The batch file is started last; there is no Windows shell here to run it.
            d.Click("RunButton", d.InDir("ctgcomp.inp"), "OK")
            Assert.True(File.Exists(d.InDir("ctgcomp.inp")))
            ' The batch line quotes the executable and passes the control file after it.
            Assert.Contains(d.InDir("ctgcomp.exe") & """ " & d.InDir("ctgcomp.inp"), d.RunBatch("run_ctgcomp.bat", "ctgcomp.exe"))
        End Using
    End Sub

    <Fact>
    Public Sub RunCreatesAMissingWorkingFolderAndWorksThere()
        Using d = Start()
            ' The Driver's shared folder check runs first against the Run button.
            d.RefusesAFolderThatCannotBeMade("RunButton")
            Dim work As String = d.InDir("new")
            d.SetText("CurrentDirectory", work)
            d.SetText("DataInputFileBox", d.InDir("edit.sh"))
            ' Yes agrees to create the missing folder, the save dialog gets a path inside it, and
            ' OK closes the final message.
            d.Click("RunButton", "Yes", Path.Combine(work, "ctgcomp.inp"), "OK")
            Assert.True(File.Exists(Path.Combine(work, "run_ctgcomp.bat")))
            ' The new working folder is written back to CALPRO.CFG as a "WorkDir = " line.
            Assert.Contains("WorkDir = " & work & vbCrLf, File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CALPRO.CFG")))
        End Using
    End Sub

    <Fact>
    Public Sub ViewFileOpensTheChosenFileInTheEditor()
        Using d = Start()
            ' The Driver's shared editor check runs against this menu item.
            d.ViewsInTheEditor("ViewFileToolStripMenuItem")
        End Using
    End Sub

    <Fact>
    Public Sub HelpAndAbout()
        Using d = Start()
            d.Click("HelpManualToolStripMenuItem", "OK")
            ' CTGCOMP looks for its manual as a PDF, and About's text names the program and a
            ' version.
            Assert.Contains("CTGCOMPHelp.pdf can not be found", d.Shown(0))
            d.Click("AboutMenuItem", "OK")
            Assert.Contains("CTGCOMP", d.Shown(1))
            Assert.Contains("Version ", d.Shown(1))
        End Using
    End Sub
End Class
