Imports System.IO

''' <summary>
''' Each test drives one fresh READ62 main form through Driver by control name and answers its
''' dialogs in the order they appear. Each test then checks the form's fields, the saved read62.inp,
''' CALPRO.CFG or the run batch file.
''' </summary>
Public Class READ62Tests

    ''' <summary>No for the save question each dialog asks as its button closes it under Mono (see TERRELTests).</summary>
    Private Const Closing As String = "No"

    ''' <summary>Starts READ62's main form: the default instance, whose folder guess its dialogs ask.</summary>
    Private Shared Function Start() As Driver
        ' The lambda ignores its Driver argument. Unlike SharedGrid's Start, no file is written
        ' before the form is made, so the form begins from CALPRO.CFG and its own defaults.
        Return New Driver("READ62", Function(d) Driver.DefaultForm(GetType(READ62.frmMain)))
    End Function

    ''' <summary>Saves as read62.inp, starts the program again and opens that file.</summary>
    Private Shared Sub SaveAndOpenBack(ByVal d As Driver)
        d.Click("MenuSaveAsFile", d.InDir("read62.inp"))
        ' The restart between saving and opening means every value checked afterwards must have
        ' come back from read62.inp and not from state left in the old form.
        d.Restart()
        d.Click("MenuOpenFile", d.InDir("read62.inp"))
    End Sub

    ''' <summary>Opens a dialog from its menu item, lets fill set it up, and presses its button.</summary>
    Private Shared Sub Edit(ByVal d As Driver, ByVal menuItem As String, ByVal fill As Action(Of Form), Optional ByVal button As String = "OK")
        ' The lambda runs fill on the opened dialog and returns the button name as that dialog's
        ' answer. Closing then answers the save question, so callers that only read values pass
        ' "Cancel" as the button.
        d.Click(menuItem, Function(f)
                              fill(f)
                              Return button
                          End Function, Closing)
    End Sub

    ''' <summary>The text of a dialog's controls, or True/False for radio buttons and check boxes.</summary>
    Private Shared Function Shows(ByVal f As Form, ByVal ParamArray names() As String) As String()
        ' Find searches nested containers. Single throws when no control, or more than one,
        ' carries a name, so a renamed control fails here rather than giving a wrong value.
        Return names.Select(Function(n) f.Controls.Find(n, True).Single()) _
            .Select(Function(c) If(TypeOf c Is ButtonBase AndAlso Not TypeOf c Is Button, CStr(CType(c, Object).Checked), c.Text)).ToArray()
    End Function

    <Fact>
    Public Sub StartShowsCalproCfgAndDefaults()
        Using d = Start()
            Assert.Equal("Untitled - READ62", d.Form.Text)
            ' The data output box holds a bare file name while the list file carries the working
            ' folder, joined with a backslash rather than through InDir.
            Assert.Equal({d.Dir, d.InDir("read62.exe"), d.InDir("params.txt"), "up.dat", d.Dir & "\read62.lst"}, _
                {"CurrentDirectory", "ExecutableFile", "ParameterFile", "DataOutputFileBox", "ListOutputFile"}.Select(Function(n) d.Text(n)))
            ' Index 1 is the format the combo box shows before anything is chosen; the round-trip
            ' test later moves it to 2.
            Assert.Equal(1, d.Ctl(Of ComboBox)("DataOutputFileFormatBox").SelectedIndex)
        End Using
    End Sub

    <Fact>
    Public Sub BrowseButtonsFillTheirBoxes()
        Using d = Start()
            Dim work As String = d.InDir("work")
            Directory.CreateDirectory(work)
            d.Browse("BrowseFolder", "CurrentDirectory", work)
            Assert.Equal(work & "\up.dat", d.Text("DataOutputFileBox"))
            d.Browse("BrowseExe", "ExecutableFile", d.InDir("read62.exe"))
            d.Browse("BrowsePmt", "ParameterFile", d.InDir("params.txt"))
        End Using
    End Sub

    <Fact>
    Public Sub MainFieldsSaveWithAnUnchosenSoundingFormatAndOpenBack()
        Using d = Start()
            d.SetText("DataOutputFileBox", d.InDir("up1.dat"))
            ' The sounding dialog is never opened in this test, which is why JDAT is expected to
            ' be saved as 0.
            d.Ctl(Of ComboBox)("DataOutputFileFormatBox").SelectedIndex = 2
            d.Ctl(Of RadioButton)("ConvertToUpperCaseButtonYes").Checked = True
            SaveAndOpenBack(d)
            Assert.Contains("! JDAT =0 ", File.ReadAllText(d.InDir("read62.inp")))
            Assert.EndsWith("read62.inp - READ62", d.Form.Text)
            ' With the upper-case radio button set to Yes, the output name comes back upper-cased
            ' after the round trip.
            Assert.Equal(d.InDir("up1.dat").ToUpper, d.Text("DataOutputFileBox"))
            Assert.Equal(2, d.Ctl(Of ComboBox)("DataOutputFileFormatBox").SelectedIndex)
            Assert.True(d.Ctl(Of RadioButton)("ConvertToUpperCaseButtonYes").Checked)
        End Using
    End Sub

    <Fact>
    Public Sub NewAsksToSaveEditsThenStartsFromCalproCfg()
        Using d = Start()
            d.SetText("DataOutputFileBox", d.InDir("up1.dat"))
            ' The edited box makes New ask the "have been changed" question; answering No discards
            ' the edit, and New reloads the default up.dat.
            d.Click("MenuNewFile", "No")
            Assert.Contains("have been changed", d.Shown(0))
            Assert.Equal("up.dat", d.Text("DataOutputFileBox"))
            ' Open asks too, and Cancel keeps the edit and opens nothing.
            d.SetText("DataOutputFileBox", d.InDir("up2.dat"))
            ' Cancel on the same question stops Open before any file dialog, so the edited name
            ' stays in the box.
            d.Click("MenuOpenFile", "Cancel")
            ' Shown is indexed over every message of this Driver, so the second question is at
            ' index 1.
            Assert.Contains("have been changed", d.Shown(1))
            Assert.Equal(d.InDir("up2.dat"), d.Text("DataOutputFileBox"))
        End Using
    End Sub

    <Fact>
    Public Sub ProcessingPeriodWithSecondsSavesAndOpensBack()
        Using d = Start()
            Edit(d, "ProcessingOptionsToolStripMenuItem", Sub(f)
                                                               Driver.Find(Of DateTimePicker)(f, "StartDateBox").Value = New Date(2009, 3, 1)
                                                               Driver.Find(Of DateTimePicker)(f, "EndDateBox").Value = New Date(2009, 3, 31)
                                                               Driver.Find(Of NumericUpDown)(f, "StartHourBox").Value = 6
                                                               Driver.Find(Of NumericUpDown)(f, "StartMinBox").Value = 30
                                                               Driver.Find(Of NumericUpDown)(f, "StartSecBox").Value = 15
                                                               Driver.Find(Of NumericUpDown)(f, "EndHourBox").Value = 23
                                                               Driver.Find(Of NumericUpDown)(f, "EndMinBox").Value = 45
                                                               Driver.Find(Of NumericUpDown)(f, "EndSecBox").Value = 30
                                                           End Sub)
            SaveAndOpenBack(d)
            Dim saved As String = File.ReadAllText(d.InDir("read62.inp"))
            ' IBSEC is built from minutes and seconds only: 30 × 60 + 15 = 1815; the start hour of
            ' 6 is not part of it.
            Assert.Contains("! IBSEC = 1815  !", saved)
            ' Likewise 45 × 60 + 30 = 2730 for the end; the end hour of 23 is not read back below.
            Assert.Contains("! IESEC = 2730  !", saved)
            Dim shown As String() = Nothing
            ' The dialog is reopened only to read its values and is left with Cancel. Trim strips
            ' the padding around the label texts before they join the two formatted dates.
            Edit(d, "ProcessingOptionsToolStripMenuItem", Sub(f) shown = {Driver.Find(Of DateTimePicker)(f, "StartDateBox").Value.ToString("yyyyMMdd"), _
                Driver.Find(Of DateTimePicker)(f, "EndDateBox").Value.ToString("yyyyMMdd")}.Concat(Shows(f, "JulianDayStart", "JulianDayEnd", "StartHourBox", "StartMinBox", "StartSecBox", "EndMinBox", "EndSecBox").Select(Function(v) v.Trim())).ToArray(), "Cancel")
            ' The day-of-year labels read 60 and 90 for the two dates set above (31 + 28 + 1 and
            ' 31 + 28 + 31), followed by the hour, minutes and seconds entered.
            Assert.Equal({"20090301", "20090331", "60", "90", "6", "30", "15", "45", "30"}, shown)
        End Using
    End Sub

    <Fact>
    Public Sub ProcessingOptionsRefuseAnEndBeforeTheStart()
        Using d = Start()
            d.Click("ProcessingOptionsToolStripMenuItem", Function(f)
                                                               ' The end date is set two days before whatever start
                                                               ' date the dialog opened with, so the check does not
                                                               ' depend on the date the test runs.
                                                               Driver.Find(Of DateTimePicker)(f, "EndDateBox").Value = Driver.Find(Of DateTimePicker)(f, "StartDateBox").Value.AddDays(-2)
                                                               ' The answers after the lambda are taken in turn by
                                                               ' the message boxes that follow the refused OK, the
                                                               ' close and the save question.
                                                               Return "OK"
                                                           End Function, "OK", "Cancel", "Yes", "OK", "Cancel", "Cancel", Closing)
            ' The date error is expected at index 1 and again at index 4, once for OK and once for
            ' the Yes to saving on close.
            Assert.Contains("Ending date must be greater than starting date", d.Shown(1))
            ' Yes to saving on close shows the same error and keeps the dialog open (Mono asks
            ' once more, as the Cancel button's result still stands, and Cancel keeps it).
            Assert.Contains("Ending date must be greater than starting date", d.Shown(4))
        End Using
    End Sub

    <Fact>
    Public Sub SoundingSpecificationsSaveAndOpenBack()
        Using d = Start()
            ' An empty file is enough here, since only its path and the chosen format are checked.
            File.WriteAllText(d.InDir("sounding.dat"), "")
            ' "Browse" is answered with the file path, after which the lambda fills the same
            ' dialog and presses OK.
            d.Click("StationInfoToolStripMenuItem", "Browse", d.InDir("sounding.dat"), _
                    Function(f)
                        Driver.Find(Of ComboBox)(f, "SoundingFileFormat").SelectedIndex = 2
                        Driver.Find(Of TextBox)(f, "TopPressureBox").Text = "700"
                        Driver.Find(Of RadioButton)(f, "HeightYes").Checked = True
                        Driver.Find(Of RadioButton)(f, "WindSpeedYes").Checked = True
                        Return "OK"
                    End Function, Closing)
            SaveAndOpenBack(d)
            Dim shown As String() = Nothing
            Edit(d, "StationInfoToolStripMenuItem", Sub(f)
                                                         shown = Shows(f, "SoundingFileBox", "TopPressureBox", "HeightYes", "TemperatureYes", "WindDirectionYes", "WindSpeedYes")
                                                         ' The selected format index is appended after "|" so
                                                         ' that one array compares the path and its format
                                                         ' together.
                                                         shown(0) = shown(0) & "|" & Driver.Find(Of ComboBox)(f, "SoundingFileFormat").SelectedIndex
                                                     End Sub, "Cancel")
            ' Temperature and wind direction come back False because only height and wind speed
            ' were set to Yes.
            Assert.Equal({d.InDir("sounding.dat") & "|2", "700", "True", "False", "False", "True"}, shown)
        End Using
    End Sub

    <Fact>
    Public Sub SoundingRepairAndSubstitutionSaveAndOpenBack()
        Using d = Start()
            File.WriteAllText(d.InDir("sub.dat"), "")
            d.Click("SoundingSubstituteToolStripMenuItem", Function(f)
                                                                ' The format is chosen before Browse is pressed, so
                                                                ' the expected index 2 also shows that browsing does
                                                                ' not reset it.
                                                                Driver.Find(Of ComboBox)(f, "AltSoundingFileFormat").SelectedIndex = 2
                                                                Return "Browse"
                                                            End Function, d.InDir("sub.dat"), _
                    Function(f)
                        Driver.Find(Of RadioButton)(f, "ExtrapolateToTopPressureYes").Checked = True
                        Driver.Find(Of TextBox)(f, "PressureLevelBox").Text = "700"
                        Driver.Find(Of RadioButton)(f, "ExtrapolateToSurfaceYes").Checked = True
                        Driver.Find(Of TextBox)(f, "HeightBox").Text = "150"
                        Return "OK"
                    End Function, Closing)
            SaveAndOpenBack(d)
            Dim shown As String() = Nothing
            Edit(d, "SoundingSubstituteToolStripMenuItem", Sub(f)
                                                                ' Each value read back matches what was entered
                                                                ' before the save, including the two extrapolation
                                                                ' choices.
                                                                shown = Shows(f, "AltSoundingFileBox", "ExtrapolateToTopPressureYes", "PressureLevelBox", "ExtrapolateToSurfaceYes", "HeightBox")
                                                                shown(0) = shown(0) & "|" & Driver.Find(Of ComboBox)(f, "AltSoundingFileFormat").SelectedIndex
                                                            End Sub, "Cancel")
            Assert.Equal({d.InDir("sub.dat") & "|2", "True", "700", "True", "150"}, shown)
        End Using
    End Sub

    <Fact>
    Public Sub SequentialRunsPeriodSoundingThenRepair()
        Using d = Start()
            File.WriteAllText(d.InDir("sounding.dat"), "")
            Dim steps As New List(Of String)
            ' Each call makes a fresh handler that records the open dialog's caption and returns
            ' the given button. Only the dialog holding SoundingFileBox gets a file and format, so
            ' that step can move on.
            Dim [next] = Function(button As String) New Func(Of Form, String)(Function(f)
                                                                                 steps.Add(f.Text)
                                                                                 If f.Controls.Find("SoundingFileBox", True).Any() Then
                                                                                     Driver.Find(Of TextBox)(f, "SoundingFileBox").Text = d.InDir("sounding.dat")
                                                                                     Driver.Find(Of ComboBox)(f, "SoundingFileFormat").SelectedIndex = 1
                                                                                 End If
                                                                                 Return button
                                                                             End Function)
            ' The three Closing answers decline the save question of each dialog as the sequence
            ' closes it.
            d.Click("SequentialToolStripMenuItem", [next]("Next"), [next]("Next"), [next]("Done"), Closing, Closing, Closing)
            ' Skip(1) drops the first caption, the processing options dialog, whose text is not
            ' compared.
            Assert.Equal({"Sounding file and processing specifications", "Sounding repair and substitution"}, steps.Skip(1))
            ' The main form must be enabled again once the sequence finishes with Done.
            Assert.True(d.Form.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ExitAsksToSaveAndWritesCalproCfg()
        Using d = Start()
            ' The first save of an untitled form asks for a name, answered here with read62.inp.
            d.Click("MenuSaveFile", d.InDir("read62.inp"))
            d.SetText("DataOutputFileBox", d.InDir("up2.dat"))
            ' Yes to the exit question saves the later edit into the same file without asking for
            ' a name again.
            d.Click("MenuExitFile", "Yes")
            Assert.True(d.Form.IsDisposed)
            Assert.Contains("! UPDAT = " & d.InDir("up2.dat") & " !", File.ReadAllText(d.InDir("read62.inp")))
            ' CALPRO.CFG lives beside the test assembly and receives the executable path and
            ' working folder on exit.
            Dim cfg As String = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CALPRO.CFG"))
            Assert.Contains("READ62_EXE = " & d.InDir("read62.exe"), cfg)
            Assert.Contains("WorkDir = " & d.Dir, cfg)
        End Using
    End Sub

    <Fact>
    Public Sub RunSavesAndWritesTheBatchFile()
        Using d = Start()
            d.RefusesAFolderThatCannotBeMade("RunAppToolStripMenuItem")
            ' Run first saves, answered with the .inp path, and then shows a message answered with
            ' OK.
            d.Click("RunAppToolStripMenuItem", d.InDir("read62.inp"), "OK")
            Assert.Contains("! UPDAT", File.ReadAllText(d.InDir("read62.inp")))
            ' The batch line closes the quoted executable path and then names the input file after
            ' one space.
            Assert.Contains(d.InDir("read62.exe") & """ " & d.InDir("read62.inp"), d.RunBatch("run_read62.bat", "read62.exe"))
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
            ' The help file is absent from the test folder, so Help only reports that it cannot be
            ' found.
            Assert.Contains("READ62Help.chm can not be found", d.Shown(0))
            d.Click("AboutMenuItem", "OK")
            ' The About box is the second message, hence index 1.
            Assert.Contains("READ62", d.Shown(1))
            Assert.Contains("Version 1.4, Level March 23, 2011", d.Shown(1))
        End Using
    End Sub
End Class
