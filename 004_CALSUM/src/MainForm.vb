''' <summary>
''' Edits a CALSUM control file (.inp) through a form and runs the CALSUM executable on it. Defaults
''' for the executable, the parameter file and the working directory come from CALPRO.CFG beside the
''' application, and each completed save writes them back there. The user enters a grid of CALPUFF
''' input files with an A and a B scaling factor per species. Save writes the header, the grid and
''' the project title as text lines, and Read parses that same layout back into the form.
''' ParamsEdited tracks unsaved changes so that Open and closing can prompt first. Run saves first,
''' stops if the save does not complete, then writes a batch file in the working directory and
''' starts it.
''' </summary>
Public Class MainForm

    ''' <summary>
    ''' Folder used as the starting point of every file dialog, as the folder the batch run changes
    ''' to, and as WorkDir in the config; after a successful Open it becomes the opened file's
    ''' folder.
    ''' </summary>
    Private WorkingDirectory As String
    ''' <summary>
    ''' Full path of the current control file, or the literal "Untitled" until the first save;
    ''' SaveControlFile tests for that literal to decide whether to ask for a file name.
    ''' </summary>
    Private CalsumControlFile As String
    ''' <summary>
    ''' Unsaved-changes flag, set by the text, folder and species handlers and cleared after a save
    ''' or a successful open; Open and FormClosing prompt only while it is True.
    ''' </summary>
    Private ParamsEdited As Boolean
    ''' <summary>
    ''' Config loaded from CALPRO.CFG; its WorkDir and its CALSUM_EXE and CALSUM_PARAM keys seed the
    ''' form here and are rewritten by UpdateCALPROConfig.
    ''' </summary>
    Private ConfigFileInfoCopy As ConfigFileInfo

    Public Sub New()

        ' Get default config from CALPRO.CFG
        Dim ApplicationPath As String

        ApplicationPath = My.Application.Info.DirectoryPath
        ' Loaded before InitializeComponent. The checks below accept a stored path only if that
        ' file exists; otherwise they fall back to calsum.exe or params.sum beside the
        ' application, and otherwise leave the box empty.
        ConfigFileInfoCopy = New ConfigFileInfo(My.Application.Info.DirectoryPath & "\CALPRO.CFG")
        WorkingDirectory = ConfigFileInfoCopy.WorkDir

        ' This call is required by the designer.
        InitializeComponent()

        ' Update Executable file if path stored in config
        If System.IO.File.Exists(ConfigFileInfoCopy.Find("CALSUM_EXE")) Then
            ExeFileBox.Text = ConfigFileInfoCopy.Find("CALSUM_EXE")
        Else
            If System.IO.File.Exists(ApplicationPath & "\calsum.exe") Then
                ExeFileBox.Text = ApplicationPath & "\calsum.exe"
            Else : ExeFileBox.Text = ""
            End If
        End If

        ' Update paramter file if saved in config
        If System.IO.File.Exists(ConfigFileInfoCopy.Find("CALSUM_PARAM")) Then
            ParamFileBox.Text = ConfigFileInfoCopy.Find("CALSUM_PARAM")
        Else
            If System.IO.File.Exists(ApplicationPath & "\params.sum") Then
                ParamFileBox.Text = ApplicationPath & "\params.sum"
            Else : ParamFileBox.Text = ""
            End If
        End If

        ' Other attributes initializations
        CalsumControlFile = "Untitled"
        ' The window title shows the control file's base name plus .inp, so a new form reads
        ' "Untitled.inp - CALSUM".
        Me.Text = CalsumControlFile & ".inp - CALSUM"
        ' Must come after the box assignments above, because setting ExeFileBox and ParamFileBox
        ' text fires their TextChanged handlers, which set ParamsEdited to True.
        ParamsEdited = False
        ' Setting this text fires WorkingDirBox_TextChanged, which rewrites the config when the
        ' folder exists, so ConfigFileInfoCopy must already be loaded at this point.
        WorkingDirBox.Text = ConfigFileInfoCopy.WorkDir
        ' The grid stays disabled until a valid species count builds its factor columns.
        CalpuffFilesTable.Enabled = False

    End Sub

#Region "Browse Buttons Handlers"
    ''' <summary>
    ''' Shared by three browse buttons; the sender selects the filter, title and target box, and a
    ''' cancelled dialog leaves the box unchanged.
    ''' </summary>
    Private Sub BrowseExeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseExeButton.Click, BrowseOutButton.Click, BrowseParamButton.Click

        Dim FileNameDlg As New OpenFileDialog
        FileNameDlg.FilterIndex = 1
        FileNameDlg.RestoreDirectory = True

        ' Browse the CALSUM Executable File
        If sender.Equals(BrowseExeButton) Then

            FileNameDlg.Filter = "CALSUM exe  (*.exe)|*.exe|All (*.*)|*.*"
            FileNameDlg.InitialDirectory = WorkingDirectory
            FileNameDlg.Title = "Choose a CALSUM Executable File"

            If FileNameDlg.ShowDialog() = DialogResult.OK Then

                ExeFileBox.Text = FileNameDlg.FileName

            End If

        ElseIf sender.Equals(BrowseParamButton) Then

            ' Browse the CALSUM Parameter File
            FileNameDlg.Filter = "CALSUM param  (*.sum)|*.sum|All (*.*)|*.*"
            FileNameDlg.InitialDirectory = WorkingDirectory
            FileNameDlg.Title = "Choose a CALSUM parameter File"

            If FileNameDlg.ShowDialog() = DialogResult.OK Then

                ParamFileBox.Text = FileNameDlg.FileName

            End If

        ElseIf sender.Equals(BrowseOutButton) Then

            ' Browse the CALSUM Output File
            FileNameDlg.Filter = "CALSUM output file (*.con)|*.con|All (*.*)|*.*"
            FileNameDlg.InitialDirectory = WorkingDirectory
            FileNameDlg.Title = "Choose a CALSUM output File"

            If FileNameDlg.ShowDialog() = DialogResult.OK Then
                OutputFileBox.Text = FileNameDlg.FileName

            End If
        End If

    End Sub

    ''' <summary>
    ''' Browse the working directory
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BrowseWorkDirButon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseWorkDirButon.Click
        Dim FolderDlg As New FolderBrowserDialog

        ' Starts at the current working directory if it still exists, otherwise at the
        ' application's startup folder.
        FolderDlg.RootFolder = System.Environment.SpecialFolder.MyComputer
        If System.IO.Directory.Exists(WorkingDirectory) Then
            FolderDlg.SelectedPath = WorkingDirectory
        Else : FolderDlg.SelectedPath = Application.StartupPath
        End If
        FolderDlg.Description = "Select a Current Working Directory:"
        If FolderDlg.ShowDialog() = DialogResult.OK Then

            WorkingDirectory = FolderDlg.SelectedPath
            ' Setting the box also fires WorkingDirBox_TextChanged, which writes the new folder to
            ' the config straight away.
            WorkingDirBox.Text = WorkingDirectory
            ' Save changes
            ParamsEdited = True
        End If
    End Sub


#End Region

#Region "User Entries Handlers"

    ''' <summary>
    ''' Change Calpuff spreadsheet to enter A and B coeff
    ''' for each species
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub SpeciesNumberBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeciesNumberBox.TextChanged

        ' Only counts from 1 to 99 rebuild the grid; anything else, including an empty or
        ' half-typed box, leaves the columns as they are.
        If IsNumeric(SpeciesNumberBox.Text) AndAlso CInt(SpeciesNumberBox.Text) > 0 AndAlso CInt(SpeciesNumberBox.Text) < 100 Then

            ParamsEdited = True

            ' The first column is for the input names
            ' With no current cell, Mono gives the new row the added columns too.
            CalpuffFilesTable.CurrentCell = Nothing
            ' Column 0 holds the file name and each species takes two columns, so 3 species give
            ' 2*3+1 = 7 columns.
            CalpuffFilesTable.ColumnCount = SpeciesNumberBox.Text * 2 + 1

            Dim i As Integer = 1
            Dim j As Integer = 1
            ' With 3 species, j takes the values 1, 3 and 5 and stops before 6, labelling columns
            ' 1-2, 3-4 and 5-6 as A and B for species 1 to 3.
            While j < (SpeciesNumberBox.Text * 2)

                CalpuffFilesTable.Columns(j).HeaderText = "Species " & i & " Coeff A"
                CalpuffFilesTable.Columns(j).Width = 80
                CalpuffFilesTable.Columns(j + 1).HeaderText = "Species " & i & " Coeff B"
                CalpuffFilesTable.Columns(j + 1).Width = 80
                j = j + 2
                i = i + 1
            End While

            CalpuffFilesTable.Enabled = True

            ' The last row is skipped here, as in every loop over files, because RowCount - 1 is
            ' the file count. Empty A cells get 1 and empty B cells get 0, so a new pair starts as
            ' aX+b with a = 1 and b = 0.
            For i = 0 To CalpuffFilesTable.RowCount - 2
                j = 1
                While j < (SpeciesNumberBox.Text * 2)
                    If IsNothing(CalpuffFilesTable.Item(j, i).Value) OrElse CalpuffFilesTable.Item(j, i).Value.ToString = "" Then

                        CalpuffFilesTable.Item(j, i).Value = CStr(1.0)
                    End If

                    If IsNothing(CalpuffFilesTable.Item(j + 1, i).Value) OrElse CalpuffFilesTable.Item(j + 1, i).Value.ToString = "" Then

                        CalpuffFilesTable.Item(j + 1, i).Value = CStr(0.0)
                    End If

                    j = j + 2
                End While
            Next i

        End If

    End Sub

#End Region

#Region "Insert File Button Event Handler"

    ''' <summary>
    ''' Import CALPUFF into CALPUFF file spreadhseet
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub InsertFileButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertFileButton.Click

        ' Calls the grid's ImportFileList with the .con filter, a title and the working directory,
        ' then gives rows their default factors as described below.
        CalpuffFilesTable.ImportFileList("CAlPUFF data (*.con)|*.con|All (*.*)|*.*", _
        True, "Choose one or more CALPUFF data File", WorkingDirectory)

        Dim i, j As Integer
        For i = 0 To CalpuffFilesTable.RowCount - 2
            j = 1
            ' Needs SpeciesNumberBox to hold a number. With 2 species the limit is 4, so j takes 1
            ' and 3.
            While j < (SpeciesNumberBox.Text * 2)
                ' CStr(Nothing) is "", so rows just added with no values get A = 1 and B = 0, while
                ' values read from a control file (Doubles) stay. B is only filled when A is empty.
                If CStr(CalpuffFilesTable.Item(j, i).Value) = "" Then
                    CalpuffFilesTable.Item(j, i).Value = CStr(1.0)
                    CalpuffFilesTable.Item(j + 1, i).Value = CStr(0.0)
                End If

                j = j + 2
            End While
        Next i

    End Sub
#End Region


#Region "Menu Handlers"

    ''' <summary>
    ''' Checks, in order, the executable, the parameter file, the species count and each grid row,
    ''' showing a message and returning False at the first failure. Empty grid rows are removed
    ''' along the way, even when a later check fails.
    ''' </summary>
    Private Function ParametersCorrect() As Boolean

        ' Check form parammeters: executable file
        If Not System.IO.File.Exists(ExeFileBox.Text) Then
            ' Executable file does not exist
            MessageBox.Show("The executable file " & ExeFileBox.Text & " does not exist", My.Application.Info.AssemblyName)
            Return False
        End If

        ' parameter file
        If Not System.IO.File.Exists(ParamFileBox.Text) Then
            ' Parameter file does not exist
            MessageBox.Show("The parameter file " & ParamFileBox.Text & " does not exist", My.Application.Info.AssemblyName)
            Return False
        End If

        ' Species number
        If Not IsNumeric(SpeciesNumberBox.Text) Then
            ' Not a number
            MessageBox.Show("Species number must be an integer ", My.Application.Info.AssemblyName)
            Return False
        ElseIf CInt(SpeciesNumberBox.Text) < 0 Then
            ' Negative species number
            MessageBox.Show("Species number must be positve ", My.Application.Info.AssemblyName)
            Return False
        End If

        ' Delete empty possible lines at the end of the array
        CalpuffFilesTable.DeleteEmptyRows()

        ' CALPUFF files must be existing
        Dim i, j As Integer
        ' The loop below stops at RowCount - 2, so with a single row it checks nothing. This test
        ' covers row 0 (i is still 0) and rejects it when the name exists neither as given nor
        ' under the working directory.
        If (CalpuffFilesTable.RowCount = 1 And Not System.IO.File.Exists(GetLongPathName(CalpuffFilesTable(0, i).Value, Utils.DirectoryPathLength.WindowsXP)) _
            AndAlso Not System.IO.File.Exists((WorkingDirectory & "\" & Trim(CalpuffFilesTable(0, i).Value)))) Then
            MessageBox.Show("The Calpuff file " & CalpuffFilesTable(0, i).Value & " does not exist", My.Application.Info.AssemblyName)
            Return False
        End If

        For i = 0 To CalpuffFilesTable.RowCount - 2

            ' A name passes if it exists as typed or relative to the working directory; for
            ' example, "run1.con" with working directory C:\Work is also tried as
            ' C:\Work\run1.con.
            If Not (System.IO.File.Exists(GetLongPathName(CalpuffFilesTable(0, i).Value, Utils.DirectoryPathLength.WindowsXP)) _
                    OrElse System.IO.File.Exists(GetLongPathName(WorkingDirectory & "\" & Trim(CalpuffFilesTable(0, i).Value), Utils.DirectoryPathLength.WindowsXP))) Then
                MessageBox.Show("The Calpuff file " & CalpuffFilesTable(0, i).Value & " does not exist", My.Application.Info.AssemblyName)
                Return False
            End If

            ' check Scaling factors
            For j = 0 To CalpuffFilesTable.ColumnCount - 1
                ' Only cells that are Nothing fail here. The check covers column 0 and every
                ' factor column, and an empty string passes.
                If IsNothing(CalpuffFilesTable(j, i).Value) Then
                    MessageBox.Show("The scaling factor in cell (" & (i + 1) & "," & (j + 1) & ") is missing", My.Application.Info.AssemblyName)
                    Return False
                End If

            Next

        Next

        Return True

    End Function

    ''' <summary>
    ''' Save CALSUM control file and update
    ''' </summary>
    ''' <param name="SaveAs">Save as</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SaveControlFile(Optional ByVal SaveAs As Boolean = False) As Boolean

        ' Starts as OK so that a valid form goes straight to saving; it is then overwritten by the
        ' user's answer and later by the file dialog result.
        Dim QuestionDlg As DialogResult = DialogResult.OK

        ' Check validity and warn if something is missing
        If (Not ParametersCorrect()) Then

            ' Parameters are not correct
            ' if the user wants to save anyway, continue
            QuestionDlg = MessageBox.Show("Some parameters are missing or uncorrect, Would you like to save the file anyway?", My.Application.Info.AssemblyName, MessageBoxButtons.OKCancel)

        End If

        ' Reached when the form is valid or the user chose to save anyway. An "Untitled" file or a
        ' Save As request gets a file dialog; otherwise the current path is rewritten without
        ' asking.
        If QuestionDlg = DialogResult.OK Then
            ' Save the file
            ' Untitled file or save as and dirty file
            ' Open a save Dialog box
            If CalsumControlFile = "Untitled" Or SaveAs Then
                ' Get A file name
                Dim FileNameDlg As New SaveFileDialog
                FileNameDlg.FilterIndex = 1
                FileNameDlg.RestoreDirectory = True
                FileNameDlg.InitialDirectory = WorkingDirectory

                ' Save As also offers All files, while a first save is limited to *.inp.
                If SaveAs Then
                    ' Save as mode
                    FileNameDlg.Filter = "CALSUM Input (*.inp)|*.inp|All (*.*)|*.*"
                    FileNameDlg.Title = "Save CALSUM Input file As"
                Else

                    FileNameDlg.Filter = "CALSUM Input (*.inp)|*.inp"
                    ' File name dialog box
                    FileNameDlg.Title = "Choose a CALSUM Input File Name"

                End If

                QuestionDlg = FileNameDlg.ShowDialog

                ' The name and window title change only after Save runs; a cancelled dialog
                ' returns False before the config or the edited flag is touched.
                If QuestionDlg = DialogResult.OK Then

                    ' Save control file
                    Save(FileNameDlg.FileName)

                    Me.Text = IO.Path.GetFileNameWithoutExtension(FileNameDlg.FileName) & ".inp - CALSUM"
                    CalsumControlFile = FileNameDlg.FileName


                ElseIf QuestionDlg = DialogResult.Cancel Then
                    Return False
                End If

            Else
                Save(CalsumControlFile)

            End If

            ' Save main path in the config
            UpdateCALPROConfig()

            ' The result of UpdateCALPROConfig is not checked here. The edited flag is then
            ' cleared, and True tells callers the save went ahead.
            ParamsEdited = False
            Return True

        End If

        Return False
    End Function

    ''' <summary>
    ''' Saves to the current file and asks for a name only while the file is untitled.
    ''' </summary>
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click

        SaveControlFile()

    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click

        SaveControlFile(True)

    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click

        ' Get A file name
        Dim FileNameDlg As New OpenFileDialog
        Dim QuestionDlg As MsgBoxResult


        ' Yes saves first and stops if the save or the config write does not complete; No discards
        ' the edits; Cancel abandons opening.
        If ParamsEdited Then
            ' params have changed, ask to save them
            ' prompt question
            QuestionDlg = MsgBox("The parameters in the " & CalsumControlFile & " control file have been changed, do you want to save it?", MsgBoxStyle.YesNoCancel, "Save control file")
            If QuestionDlg = MsgBoxResult.Yes Then

                If Not SaveControlFile() Then Exit Sub
                If Not UpdateCALPROConfig() Then Exit Sub

            ElseIf QuestionDlg = MsgBoxResult.Cancel Then
                Exit Sub

            End If

        End If

        FileNameDlg.FilterIndex = 1
        FileNameDlg.RestoreDirectory = True
        FileNameDlg.Filter = "CALSUM Input (*.inp)|*.inp|All (*.*)|*.*"
        FileNameDlg.InitialDirectory = WorkingDirectory
        FileNameDlg.Title = "Choose a CALSUM Input File Name"

        ' When Read rejects a file, the current name, title and edited flag stay as they were, but
        ' grid contents already read before the failure remain changed.
        If FileNameDlg.ShowDialog() = DialogResult.OK Then

            ' Open the control file
            If Read(FileNameDlg.FileName) Then

                ParamsEdited = False
                CalsumControlFile = FileNameDlg.FileName
                Me.Text = IO.Path.GetFileNameWithoutExtension(FileNameDlg.FileName) & ".inp - CALSUM"
                ' The opened file's folder becomes the working directory for later dialogs and
                ' runs.
                WorkingDirectory = IO.Path.GetDirectoryName(CalsumControlFile)

            End If


        End If

    End Sub

    ''' <summary>
    ''' Update the main path in config file
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function UpdateCALPROConfig() As Boolean

        ' Update config file info key

        ConfigFileInfoCopy.WorkDir = WorkingDirectory
        ' These are the keys the constructor reads back with Find, so the next start reopens the
        ' same executable and parameter file.
        ConfigFileInfoCopy.Replace("CALSUM_EXE", ExeFileBox.Text)
        ConfigFileInfoCopy.Replace("CALSUM_PARAM", ParamFileBox.Text)

        ' Force updating file
        ConfigFileInfoCopy.Update()

        ' Check if write was ok
        If ConfigFileInfoCopy.IsWriteOk = False Then

            ' A write failure is reported with the config's own message when it has one, or with a
            ' generic one otherwise, and returns False so that Open can stop.
            If ConfigFileInfoCopy.ErrorMessage <> "" Then
                MsgBox(ConfigFileInfoCopy.ErrorMessage, MsgBoxStyle.Exclamation)
            Else : MsgBox("Problem while writting the CALPRO config file", MsgBoxStyle.Exclamation)
            End If
            Return False

        Else : Return True
        End If

    End Function

    ''' <summary>
    ''' Writes the control file in the fixed line order that Read parses: file count, one line per
    ''' file name, output name, compression flag, species count, one factor line per file, then
    ''' three title lines. Each value line ends with " - " and a description.
    ''' </summary>
    Private Sub Save(ByVal filename As String)

        Dim Contents As String = ""

        ' write header information
        AddLineTo(Contents, (CalpuffFilesTable.RowCount - 1).ToString & " - Number of files")
        For i = 0 To CalpuffFilesTable.RowCount - 2
            AddLineTo(Contents, GetShortPathName(Trim(CalpuffFilesTable(0, i).Value.ToString), Utils.DirectoryPathLength.WindowsXP) & " - INPUT file name")
        Next i
        AddLineTo(Contents, OutputFileBox.Text & " - OUTPUT file name")
        AddLineTo(Contents, ConvBool(CompressionFileYes.Checked) & " - Compression flag for OUTPUT file (T, F)")
        AddLineTo(Contents, SpeciesNumberBox.Text & " - Number of species")

        ' Calpuff files table body
        Dim CurrentLine As String
        For i = 0 To CalpuffFilesTable.RowCount - 2
            CurrentLine = ""
            ' Each factor is followed by a space, so 1 species with A = 1 and B = 0 gives "1 0  -
            ' Scaling factors...", which Read trims and splits back into two values.
            For j = 1 To CalpuffFilesTable.ColumnCount - 1
                CurrentLine = CurrentLine & CStr(CalpuffFilesTable.Item(j, i).Value) & " "
            Next j
            CurrentLine = CurrentLine & " - Scaling factors (aX+b) for each species and file"
            AddLineTo(Contents, CurrentLine)
        Next

        ' Project title
        Dim ProjectTitlePart() As String
        ' CR characters are dropped and the text is split on LF, so both CR LF and LF line breaks
        ' give one entry per line.
        ProjectTitlePart = Split(Replace(ProjectTitleBox.Text, vbCr, ""), vbLf)
        ' It must be a maximum of 3 lines
        If ProjectTitlePart.GetUpperBound(0) < 2 Then
            ' With fewer than three lines, the array is grown so that indices 0 to 2 exist; a
            ' one-line title writes that line plus two entries that are Nothing. The loop below
            ' cuts longer titles at three lines.
            ReDim Preserve ProjectTitlePart(3)
        End If
        ' Write
        For i = 0 To ProjectTitlePart.Length - 1
            If i > 2 Then Exit For
            AddLineTo(Contents, ProjectTitlePart(i))
        Next

        ' Save input file
        Try
            ' Any exception from the write is shown to the user and not passed on to the caller.
            System.IO.File.WriteAllText(filename, Contents)

        Catch ex As Exception
            ' Error saving the file
            MsgBox(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Read and update Control File
    ''' </summary>
    ''' <param name="filename">Full path of the control file</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Read(ByVal filename As String) As Boolean

        Dim ContentArray() As String
        Dim ContentArrayCount As Integer = 0
        Dim Lines() As String
        Dim CurrentLine As String
        Dim CurrentLineIndex As Integer = 0
        Dim i, j As Integer

        ' Read all file
        CurrentLine = System.IO.File.ReadAllText(filename)
        ' Delete LN char
        CurrentLine = CurrentLine.Replace(vbLf, "")

        ' Split the lines
        Lines = CurrentLine.Split(CChar(vbCr))
        ' Blank lines are dropped and the others are packed into ContentArray, which stays one
        ' slot longer than the count, so later indexes count only non-blank lines.
        ReDim Preserve ContentArray(1)

        For i = 0 To Lines.Length - 1
            If Trim(Lines(i)).Length <> 0 Then
                ' Got a line
                ContentArray(ContentArrayCount) = Lines(i)
                ContentArrayCount = ContentArrayCount + 1
                ReDim Preserve ContentArray(ContentArrayCount)
            End If
        Next

        ' Read header information
        Dim NumberValue As String

        CurrentLineIndex = 0

        ' Record number of Calpuff files
        NumberValue = Trim(Split(ContentArray(CurrentLineIndex), " - ")(0))
        ' The file count is the text before the first " - ". A negative or non-numeric value stops
        ' the read before the grid is touched.
        If Not IsNumeric(NumberValue) OrElse CInt(NumberValue) < 0 Then
            ' Not a number or negative
            MessageBox.Show("Unable to read the number of Calpuff files entered, value = " & NumberValue & ", please check the format", "CALSUM")
            Return False

        End If

        'Changes in the number of files
        CalpuffFilesTable.RowCount = NumberValue + 1

        ' Record file names: a name may hold " - " itself, so it ends at the last one on the line
        CurrentLineIndex = CurrentLineIndex + 1
        ' One name line per file follows. The grid now has count+1 rows, so this loop covers
        ' exactly count lines.
        For i = 0 To CalpuffFilesTable.RowCount - 2
            CalpuffFilesTable.Item(0, i).Value = Trim(Strings.Left(ContentArray(CurrentLineIndex + i), InStrRev(ContentArray(CurrentLineIndex + i), " - ") - 1))
        Next i
        ' Moves past all file name lines; with 2 files the index goes from 1 to 3.
        CurrentLineIndex = CurrentLineIndex + CalpuffFilesTable.RowCount - 1

        ' Output file name
        OutputFileBox.Text = Trim(Strings.Left(ContentArray(CurrentLineIndex), InStrRev(ContentArray(CurrentLineIndex), " - ") - 1))
        CurrentLineIndex = CurrentLineIndex + 1

        ' find compression flag for OUTPUT file (T, F)
        NumberValue = Trim(Split(ContentArray(CurrentLineIndex), " - ")(0))
        ' Only the exact letters T or F are accepted, and both radio buttons are set so that
        ' exactly one ends up checked.
        If NumberValue <> "T" And NumberValue <> "F" Then
            MessageBox.Show("Compression file option value must be true (T) or false (F), value entered =" & NumberValue & ", please check the format", "CALSUM")
            Return False

        Else
            CompressionFileYes.Checked = ConvStringToBool(NumberValue)
            CompressionFileNo.Checked = Not ConvStringToBool(NumberValue)

        End If
        CurrentLineIndex = CurrentLineIndex + 1

        ' Record the number of species 
        NumberValue = Trim(Split(ContentArray(CurrentLineIndex), " - ")(0))
        If Not IsNumeric(NumberValue) OrElse CInt(NumberValue) < 0 Then
            ' Not a number or negative
            MessageBox.Show("Unable to read the number of species entered, value = " & NumberValue & ", please check the format", "CALSUM")
            Return False

        Else
            ' Setting the box fires SpeciesNumberBox_TextChanged, which builds the factor columns
            ' and fills defaults for the rows just created; the values read below then overwrite
            ' those defaults.
            SpeciesNumberBox.Text = NumberValue

        End If

        CurrentLineIndex = CurrentLineIndex + 1

        ' Changes in the number of species
        Dim splitpart() As String

        For i = 0 To CalpuffFilesTable.RowCount - 2
            ' Read for each file
            NumberValue = Trim(Split(ContentArray(CurrentLineIndex + i), " - ")(0))

            splitpart = Split(NumberValue, " ")
            ' Test if the number of scaling factors in each file = number of species*2
            If splitpart.Length / 2 <> CInt(SpeciesNumberBox.Text) Then
                MessageBox.Show("The number of scaling factors entered for Calpuff file " & CalpuffFilesTable.Item(0, i).Value.ToString & ", please check the format", "CALSUM")
                Return False

            Else
                ' ColumnCount is reset for each row from that row's value count, which the check
                ' above has tied to the species number.
                CalpuffFilesTable.ColumnCount = splitpart.Length + 1
                ' read each scaling factor for the current file
                For j = 0 To splitpart.Length - 1
                    If IsNumeric(Trim(splitpart(j))) Then

                        ' Factors read from the file are stored as Double, whereas the defaults
                        ' the form fills in are strings.
                        CalpuffFilesTable.Item(j + 1, i).Value = CDbl(Trim(splitpart(j)))

                    Else
                        ' Not a number
                        MessageBox.Show("The scaling factor in cell (" & i + 1 & ", " & j + 1 & ") is not a number " & NumberValue & ", please check the format", "CALSUM")
                        Return False

                    End If
                Next

            End If

        Next

        ' Skips the factor lines; whatever follows, up to four lines, becomes the project title,
        ' joined with CR LF.
        CurrentLineIndex = CurrentLineIndex + CalpuffFilesTable.RowCount - 1

        ' Read 3-4 lines Project title
        NumberValue = ""
        For i = 0 To 3
            If ContentArray.Length > (CurrentLineIndex + i) Then

                NumberValue = NumberValue & ContentArray(CurrentLineIndex + i) & vbCrLf

            End If
        Next i

        ProjectTitleBox.Text = NumberValue

        ' Update header rows colors
        CalpuffFilesTable.UpdateHeaderRowsIndex()

        Return True

    End Function

    Private Sub RunButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunButton.Click

        ' Mandatory parameters = input file,
        ' A file named CALSUM.INP in the execution directory and exe path
        Dim BatchFileName As String = "run_calsum.bat"
        ' Saves the control file, then writes run_calsum.bat in the working directory to switch
        ' drive and folder and run the executable, copies the control file there as CALSUM.INP,
        ' and starts the batch file.
        Dim BatchContent As String
        Dim P As New Process
        Dim QuestionDlg As MsgBoxResult

        ' 1. Confirmation overlapping Output file

        If System.IO.File.Exists(OutputFileBox.Text) Then
            QuestionDlg = MsgBox("The List output file " & OutputFileBox.Text & " already exists, do you want to overwrite it?", MsgBoxStyle.YesNo)
            ' Answering No leaves the file unsaved and nothing is run.
            If QuestionDlg = MsgBoxResult.No Then Exit Sub

        End If

        ' 2. Save file

        If SaveControlFile() Then

            ' 3. run EXE

            Dim WorkDirShortPath As String

            ' The short folder path is made to end in a backslash so that file names can be
            ' appended directly.
            If Strings.Right(WorkingDirectory, 1) <> "\" Then
                WorkDirShortPath = GetShortPathName(WorkingDirectory, Utils.DirectoryPathLength.WindowsXP) & "\"
            Else
                WorkDirShortPath = GetShortPathName(WorkingDirectory, Utils.DirectoryPathLength.WindowsXP)

            End If

            ' The first two characters give the drive, so C:\WORK\ yields a first line of "C:",
            ' which makes the later cd take effect even when the application was started from
            ' another drive.
            BatchContent = Strings.Left(WorkDirShortPath, 2) & vbCrLf

            ' Passage au répertoire courant
            BatchContent = BatchContent & "cd " & Chr(34) & WorkDirShortPath & Chr(34) & vbCrLf

            ' Exécution de programme
            BatchContent = BatchContent & Chr(34) & GetShortPathName(ExeFileBox.Text, Utils.DirectoryPathLength.WindowsXP) & Chr(34) & vbCrLf
            ' The pause keeps the console open after CALSUM ends so its output can be read.
            BatchContent = BatchContent & "pause"

            Try
                System.IO.File.WriteAllText(WorkDirShortPath & BatchFileName, BatchContent)

                ' Start the Batch file process
                P.StartInfo.FileName = WorkDirShortPath & BatchFileName

                ' Copy input file to inp name
                If GetShortPathName(CalsumControlFile, Utils.DirectoryPathLength.WindowsXP).ToUpper <> (WorkDirShortPath & "CALSUM.INP").ToUpper Then
                    ' The batch file runs the executable with no arguments inside the working
                    ' directory, so the input has to be there as CALSUM.INP. The copy is skipped
                    ' when the control file already is that file, and it overwrites any older
                    ' copy.
                    System.IO.File.Copy(GetShortPathName(CalsumControlFile, Utils.DirectoryPathLength.WindowsXP), WorkDirShortPath & "CALSUM.INP", True)
                End If

                ' The process starts only after the batch file and the input are in place; any I/O
                ' error above is shown and nothing is started.
                If System.IO.File.Exists(P.StartInfo.FileName) Then
                    P.Start()
                Else : MsgBox("Unable to find" & P.StartInfo.FileName & "file", MsgBoxStyle.Exclamation)
                End If

            Catch ex As Exception

                MsgBox(ex.Message)

            End Try

        End If


    End Sub
#End Region

    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing


        ' Yes closes only if the save completes, Cancel keeps the form open, and No closes and
        ' discards the edits.
        If ParamsEdited Then
            DialogResult = MessageBox.Show("Save changes before closing ?", "", MessageBoxButtons.YesNoCancel)
            If DialogResult = DialogResult.Yes Then

                If Not SaveControlFile(False) Then e.Cancel = True

            ElseIf DialogResult = DialogResult.Cancel Then
                e.Cancel = True
            End If
        End If

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Handles ProjectTitleBox, so title edits count as unsaved changes.
    ''' </summary>
    Private Sub OutputListFileBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProjectTitleBox.TextChanged

        ParamsEdited = True

    End Sub

    Private Sub ExeFileBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExeFileBox.TextChanged

        ParamsEdited = True

    End Sub


    Private Sub ParamFileBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ParamFileBox.TextChanged

        ParamsEdited = True

    End Sub

    Private Sub OutputFileBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutputFileBox.TextChanged

        ParamsEdited = True

    End Sub


    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutForm.ShowDialog()
    End Sub

    Private Sub CalsumManualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalsumManualToolStripMenuItem.Click
        ' The help file is looked up in a HELP FILES folder beside the application.
        Dim HelpFile As String = My.Application.Info.DirectoryPath & "\HELP FILES\CALSUMHelp.chm"
        If System.IO.File.Exists(HelpFile) Then

            Help.ShowHelp(Me, HelpFile)

        Else : MsgBox("Help file " & HelpFile & " can not be found", MsgBoxStyle.Exclamation)
        End If

    End Sub

    Private Sub CalpuffFilesTable_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles CalpuffFilesTable.CellValueChanged

        ' Acts only on edits to the file-name column (column -1 is also accepted) in a real row
        ' whose name is set.
        If (e.ColumnIndex = 0 Or e.ColumnIndex = -1) And e.RowIndex >= 0 AndAlso Not IsNothing(CalpuffFilesTable.Item(0, e.RowIndex).Value) Then

            ' Steps over the A columns only: with 2 species (5 columns), i takes 1 and 3, each
            ' paired with B at i+1. Cells that are Nothing are left alone, and only empty strings
            ' get 1 and 0.
            For i = 1 To CalpuffFilesTable.ColumnCount - 2 Step 2
                If Not IsNothing(CalpuffFilesTable.Item(i, e.RowIndex).Value) AndAlso CalpuffFilesTable.Item(i, e.RowIndex).Value.ToString = "" Then
                    CalpuffFilesTable.Item(i, e.RowIndex).Value = CStr(1.0)
                    CalpuffFilesTable.Item(i + 1, e.RowIndex).Value = CStr(0.0)
                End If
            Next i

        End If


    End Sub


    Private Sub WorkingDirBox_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WorkingDirBox.Validated
        ' The field changes only when the box loses focus with an existing folder, while
        ' TextChanged below has already written any such folder to the config.
        If System.IO.Directory.Exists(WorkingDirBox.Text) Then
            WorkingDirectory = WorkingDirBox.Text

        End If
    End Sub


    Private Sub WorkingDirBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WorkingDirBox.TextChanged
        ' Any text that names an existing folder, even partway through typing, is stored and the
        ' config file is rewritten at once.
        If System.IO.Directory.Exists(WorkingDirBox.Text) Then
            ConfigFileInfoCopy.WorkDir = WorkingDirBox.Text
            ConfigFileInfoCopy.Update()
        End If

    End Sub

End Class
