''' <summary>
''' Dialog that edits the station part of an AppParamsInfo object: an optional earlier surf.dat with
''' a checkable station list, the station file format, a grid of station files with number, time
''' zone and elevation, the unit system and whether station pressure is calculated.
''' GetParametersFrom fills the controls from a parameter object. On OK, Terminate, Previous or a
''' confirmed close, ParametersCorrect validates the entries, FormChanged compares them with
''' AppParamsInfoCopy and marks it edited, and CopyParametersTo writes them back into that same
''' shared object. The Browse button reads station names from a chosen surf.dat header through
''' ReadSurfDatFile.
''' </summary>
Public Class frmStations

    ''' <summary>
    ''' Form shown again by Previous; it is set only in sequential mode and stays Nothing otherwise.
    ''' </summary>
    Public PrevFormCopy As frmProcOptions
    ''' <summary>
    ''' Edits are written straight into this object, so the caller sees them through its own
    ''' reference after the dialog closes.
    ''' </summary>
    Public AppParamsInfoCopy As AppParamsInfo

    ''' <summary>
    ''' SequentialMode shows either the Previous/Terminate pair or the OK/Cancel pair. AppParams is
    ''' only stored here; filling the controls from it needs a separate call to GetParametersFrom.
    ''' </summary>
    Public Sub New(ByVal form As frmProcOptions, ByVal AppParams As AppParamsInfo, ByVal SequentialMode As Boolean)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If SequentialMode Then
            ButtonPrevious.Visible = True
            ButtonTerminate.Visible = True
            PrevFormCopy = form
        Else
            ButtonOK.Visible = True
            ButtonCancel.Visible = True
        End If

        Me.AppParamsInfoCopy = AppParams


    End Sub

    ''' <summary>
    ''' Returns True if any control differs from AppParamsInfoCopy. Every check still runs after a
    ''' difference is found, and a True result also sets ParamsEdited. Empty grid rows are deleted
    ''' first, which changes the grid itself.
    ''' </summary>
    Private Function FormChanged() As Boolean
        ' Return true if form information changed
        Dim FormChangedFlag As Boolean = False
        Dim i As Integer

        If AppParamsInfoCopy.IsPrevSurfDatUsed <> YesButton.Checked Then
            FormChangedFlag = True
        End If

        If Not AppParamsInfoCopy.PrevSurfDatName = PrevSurfFileBox.Text Then
            FormChangedFlag = True
        End If

        ' When no earlier names are stored yet, the list is not compared at all, so its contents
        ' cannot mark a change here.
        If Not IsNothing(AppParamsInfoCopy.PrevStationsName) Then
            ' A differing count marks a change without reading the checks. Equal counts are
            ' compared item by item, stopping at the first differing check.
            If Not AppParamsInfoCopy.PrevStationsName.Length = PrevStationsListBox.Items.Count Then
                FormChangedFlag = True
            Else
                For i = 0 To PrevStationsListBox.Items.Count - 1
                    If Not AppParamsInfoCopy.PrevStationsSelected(i) = PrevStationsListBox.GetItemChecked(i) Then
                        FormChangedFlag = True
                        Exit For
                    End If
                Next
            End If
        End If

        If Not AppParamsInfoCopy.StationsFileType = MetFileFormatBox.SelectedIndex Then
            FormChangedFlag = True
        End If

        StationListBox.DeleteEmptyRows()
        ' The grid's last row is never treated as a station, hence the minus one. For example, 3
        ' stored stations match a grid of 4 rows, and the loop covers indexes 0 to 2.
        If Not AppParamsInfoCopy.StationsInfoList.Length = StationListBox.RowCount - 1 Then
            FormChangedFlag = True
        Else

            For i = 0 To StationListBox.RowCount - 2
                ' The four columns are compared in order with the stored fields; the first
                ' mismatch ends the loop.
                If AppParamsInfoCopy.StationsInfoList(i).FileName <> StationListBox.Item(0, i).Value Then
                    FormChangedFlag = True
                    Exit For
                End If
                If AppParamsInfoCopy.StationsInfoList(i).Number <> StationListBox.Item(1, i).Value Then
                    FormChangedFlag = True
                    Exit For
                End If
                If AppParamsInfoCopy.StationsInfoList(i).TimeZone <> StationListBox.Item(2, i).Value Then
                    FormChangedFlag = True
                    Exit For
                End If
                If AppParamsInfoCopy.StationsInfoList(i).Elevation <> StationListBox.Item(3, i).Value Then
                    FormChangedFlag = True
                    Exit For
                End If
            Next

        End If

        If Not AppParamsInfoCopy.MetricUnitsUsed = MetricUnitsButton.Checked Then
            FormChangedFlag = True
        End If

        If Not AppParamsInfoCopy.StationPressureCalculated = YesStationPressureButton.Checked Then
            FormChangedFlag = True
        End If

        ' This method only sets ParamsEdited and never clears it.
        If FormChangedFlag Then
            AppParamsInfoCopy.ParamsEdited = True
        End If
        Return FormChangedFlag

    End Function

    ''' <summary>
    ''' Checks run in this order: the earlier surf.dat must exist as given or as a relative path, at
    ''' least one of its stations must be checked, and each station file in the grid (all rows but
    ''' the last) must exist in the same way. The first failure shows a message and returns False.
    ''' </summary>
    Private Function ParametersCorrect() As Boolean
        Dim i As Integer


        ' First check if the files specified do exist...
        If YesButton.Checked Then
            If Not IO.File.Exists(PrevSurfFileBox.Text) And Not AppParamsInfoCopy.IsFileWithRelPathExist(PrevSurfFileBox.Text, "") Then
                MessageBox.Show("Unable to find previous surf.dat file " + PrevSurfFileBox.Text, AppName(), MessageBoxButtons.OK)
                Return False
            End If

            ' Make sure at least one station is selected in previous surf.dat
            If PrevStationsListBox.CheckedItems.Count <= 0 Then
                MessageBox.Show("One station at least must be selected" + PrevSurfFileBox.Text, AppName(), MessageBoxButtons.OK)
                Return False
            End If
        End If

        ' Then check if new stations files do exist
        For i = 0 To StationListBox.RowCount - 2
            ' The message uses a 1-based row number, so index 0 is reported as row 1.
            If Not IO.File.Exists(CStr(StationListBox.Item(0, i).Value)) And Not AppParamsInfoCopy.IsFileWithRelPathExist(CStr(StationListBox.Item(0, i).Value), "") Then
                MessageBox.Show("Station file at row " + CStr(i + 1) + " does not exist", AppName(), MessageBoxButtons.OK)
                Return False
            End If
        Next
        Return True

    End Function

    ''' <summary>
    ''' Earlier-surf.dat fields are rewritten only when Yes is selected. With No selected, the name,
    ''' station arrays and format flag in p keep their old values.
    ''' </summary>
    Private Sub CopyParametersTo(ByVal p As AppParamsInfo)
        Dim i As Integer

        p.IsPrevSurfDatUsed = YesButton.Checked


        If p.IsPrevSurfDatUsed Then
            p.PrevSurfDatName = PrevSurfFileBox.Text
            p.PrevStationsSelectedCount = 0
            ' The arrays are sized to the list first, so an empty list leaves them empty.
            ReDim p.PrevStationsName(PrevStationsListBox.Items.Count - 1), p.PrevStationsSelected(PrevStationsListBox.Items.Count - 1)
            For i = 0 To PrevStationsListBox.Items.Count - 1
                p.PrevStationsName(i) = CStr(PrevStationsListBox.Items(i))
                If PrevStationsListBox.GetItemChecked(i) Then
                    p.PrevStationsSelected(i) = True
                    ' The count is reset above and rebuilt here, so it equals the number of
                    ' checked items.
                    p.PrevStationsSelectedCount += 1
                Else
                    p.PrevStationsSelected(i) = False
                End If

            Next

            ' Index 0 maps to True and any other index to False; GetParametersFrom applies the
            ' reverse mapping.
            If FileFormattedBox.SelectedIndex = 0 Then p.IsPrevSurfDatFormatted = True Else p.IsPrevSurfDatFormatted = False
        End If

        p.StationsFileType = MetFileFormatBox.SelectedIndex


        ' Empty rows are removed before sizing, so the array holds only filled rows. If only the
        ' last row is left, the bound is -1 and the array is empty.
        StationListBox.DeleteEmptyRows()
        ReDim Preserve p.StationsInfoList(StationListBox.RowCount - 2)
        For i = 0 To StationListBox.RowCount - 2
            p.StationsInfoList(i).FileName = CStr(StationListBox.Item(0, i).Value)
            p.StationsInfoList(i).Number = CStr(StationListBox.Item(1, i).Value)
            p.StationsInfoList(i).TimeZone = CStr(StationListBox.Item(2, i).Value)
            p.StationsInfoList(i).Elevation = CStr(StationListBox.Item(3, i).Value)
        Next

        p.MetricUnitsUsed = MetricUnitsButton.Checked
        p.StationPressureCalculated = YesStationPressureButton.Checked

    End Sub

    ''' <summary>
    ''' The station grid is cleared before filling, but the earlier-station list is appended to, not
    ''' cleared, so this expects a freshly built form.
    ''' </summary>
    Public Sub GetParametersFrom(ByVal p As AppParamsInfo)
        Dim i As Integer

        ' Update the form with existing parameters
        If p.IsPrevSurfDatUsed Then


            ' Checking Yes unchecks No and runs NoButton_CheckedChanged, which resets the format
            ' box to index 0. The stored format is set after this, so it overrides that reset.
            YesButton.Checked = True
            PrevSurfFileBox.Text = p.PrevSurfDatName
            If Not IsNothing(p.PrevStationsName) Then
                PrevStationsListBox.Items.AddRange(p.PrevStationsName)
                For i = 0 To p.PrevStationsName.GetUpperBound(0)
                    ' PrevStationsSelected must have at least as many entries as PrevStationsName,
                    ' as CopyParametersTo builds them.
                    PrevStationsListBox.SetItemChecked(i, p.PrevStationsSelected(i))
                Next
            End If
            If p.IsPrevSurfDatFormatted Then FileFormattedBox.SelectedIndex = 0 Else FileFormattedBox.SelectedIndex = 1
        Else
            ' Only the radio button is set; the stored earlier-file name, list and format are not
            ' loaded in this case.
            NoButton.Checked = True

        End If

        ' When the index changes, MetFileFormatBox_SelectedIndexChanged enables or locks the unit
        ' and pressure buttons. The stored pressure flag is applied again below, after that
        ' handler has run.
        MetFileFormatBox.SelectedIndex = p.StationsFileType

        StationListBox.Rows.Clear()

        If Not IsNothing(p.StationsInfoList) Then
            For i = 0 To p.StationsInfoList.GetUpperBound(0)
                ' Each added row takes index i, the row filled by the lines that follow.
                StationListBox.Rows.Add()
                StationListBox.Item(0, i).Value = p.StationsInfoList(i).FileName
                StationListBox.Item(1, i).Value = p.StationsInfoList(i).Number
                StationListBox.Item(2, i).Value = p.StationsInfoList(i).TimeZone
                StationListBox.Item(3, i).Value = p.StationsInfoList(i).Elevation
            Next
        End If
        StationListBox.UpdateHeaderRowsIndex()

        MetricUnitsButton.Checked = p.MetricUnitsUsed
        ' Both buttons of each pair are set, so the pair matches p whatever was checked before.
        EnglishUnitsButton.Checked = Not p.MetricUnitsUsed
        YesStationPressureButton.Checked = p.StationPressureCalculated
        NoStationPressureButton.Checked = Not p.StationPressureCalculated
    End Sub


    ''' <summary>
    ''' Both branches close with OK; FormChanged only decides whether the controls are copied. If
    ''' validation fails, DialogResult stays unset and the form remains open.
    ''' </summary>
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click

        If ParametersCorrect() Then
            If FormChanged() Then
                CopyParametersTo(AppParamsInfoCopy)
                DialogResult = Windows.Forms.DialogResult.OK
            Else
                DialogResult = Windows.Forms.DialogResult.OK
            End If

        End If

    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Saves valid changes into the shared object, closes this dialog with Cancel and shows the
    ''' earlier form again.
    ''' </summary>
    Private Sub ButtonPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrevious.Click

        If ParametersCorrect() Then
            If FormChanged() Then
                CopyParametersTo(AppParamsInfoCopy)
                DialogResult = Windows.Forms.DialogResult.Cancel
                PrevFormCopy.Show()
            Else
                DialogResult = Windows.Forms.DialogResult.Cancel
                PrevFormCopy.Show()
            End If
        End If


    End Sub

    ''' <summary>
    ''' Same steps as OK: validate, copy on change, close with OK.
    ''' </summary>
    Private Sub ButtonTerminate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTerminate.Click
        If ParametersCorrect() Then
            If FormChanged() Then
                CopyParametersTo(AppParamsInfoCopy)
                DialogResult = Windows.Forms.DialogResult.OK
            Else
                DialogResult = Windows.Forms.DialogResult.OK
            End If

        End If
    End Sub

    ''' <summary>
    ''' Only closes with reason UserClosing prompt the user. No closes without copying, Cancel keeps
    ''' the form open, and Yes copies valid changes and closes.
    ''' </summary>
    Private Sub frmStations_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim action As MsgBoxResult
        If e.CloseReason = CloseReason.UserClosing Then
            action = MsgBox("Do you want to save your changes before closing ? ", MsgBoxStyle.YesNoCancel)
            If action = MsgBoxResult.Yes Then
                ' If the entries are invalid, nothing is copied and the form stays open.
                If ParametersCorrect() Then
                    If FormChanged() Then
                        CopyParametersTo(AppParamsInfoCopy)

                    End If
                Else
                    e.Cancel = True
                End If
            ElseIf action = MsgBoxResult.Cancel Then
                e.Cancel = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Adds the chosen .dat files to the grid, starting in the working directory held in the
    ''' parameters.
    ''' </summary>
    Private Sub BrowseMetFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseMetFiles.Click

        StationListBox.ImportFileList("Station(s) data (*.dat)|*.dat|All (*.*)|*.*", True, "Select station file(s)", AppParamsInfoCopy.WorkingDirectory)

    End Sub

    ''' <summary>
    ''' The earlier-surf.dat controls are usable only while No is unchecked. Enabling them resets
    ''' the format box to index 0, which CopyParametersTo reads as formatted.
    ''' </summary>
    Private Sub NoButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NoButton.CheckedChanged
        If NoButton.Checked Then
            PrevSurfFileBox.Enabled = False
            BrowseButton.Enabled = False
            PrevStationsListBox.Enabled = False
            FileFormattedBox.Enabled = False

        Else
            PrevSurfFileBox.Enabled = True
            BrowseButton.Enabled = True
            PrevStationsListBox.Enabled = True
            FileFormattedBox.Enabled = True
            FileFormattedBox.SelectedIndex = 0

        End If

    End Sub

    ''' <summary>
    ''' The file name and the earlier-station list are replaced only if the header reads correctly.
    ''' Replacing the list drops any checks it had; if reading fails, both keep their old contents.
    ''' </summary>
    Private Sub BrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseButton.Click
        Dim Dialog As New Windows.Forms.OpenFileDialog()

        Dim ReadStatus As Boolean
        Dim StationsList() As String

        Dialog.FilterIndex = 1
        Dialog.RestoreDirectory = True
        Dialog.Filter = AppName() + " Surface file (*.dat)|*.dat|All (*.*)|*.*"
        Dialog.InitialDirectory = My.Forms.frmMain.GuessBrowsingFolder(PrevSurfFileBox.Text, AppParamsInfoCopy.ExecutableFile)
        Dialog.Title = "Choose a " + AppName() + " surf.dat File"

        If Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' ReadStatus and StationsList are filled by reference; the list is used only when
            ' ReadStatus is True.
            ReadSurfDatFile(Dialog.FileName, ReadStatus, StationsList)
            If ReadStatus Then
                PrevSurfFileBox.Text = Dialog.FileName

                PrevStationsListBox.Items.Clear()

                PrevStationsListBox.Items.AddRange(StationsList)


            Else
                MessageBox.Show("Unable to read the station(s) information in the surf.dat file, make sure the header is valid", AppName(), MessageBoxButtons.OK)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills StationList with the station lines of a SURF.DAT file of version 2.0 or 2.1. ReadOK is
    ''' set False on a bad header or version, or on a parse error, which is shown in a message box.
    ''' </summary>
    Private Sub ReadSurfDatFile(ByVal filename As String, ByRef ReadOK As Boolean, ByRef StationList() As String)

        Dim Content As String
        Dim vLine() As String
        Dim Header As String
        Dim NumLines As String
        Dim slash_list() As String
        Dim DataFormatted As String
        Dim DataSlash As String
        Dim NumberStationLine As Integer
        Dim i As Integer


        Try
            ' ReadOK starts True and is cleared on every failure path, including exceptions caught
            ' below, such as an unreadable file, a non-numeric count or a line index past the end.
            ReadOK = True
            Content = IO.File.ReadAllText(filename)
            ' turn every line ending into a \r char
            Content = Content.Replace(vbCrLf, vbCr).Replace(vbLf, vbCr)
            ' Line endings are turned into CR before splitting on CR, so CRLF and LF line endings
            ' give one array entry per line.
            vLine = Content.Split(Chr(13))

            ' Check if the header is the valid header for file SURF.DAT Version 2.0 or greater
            If Not Microsoft.VisualBasic.Left(Trim(vLine(0)), 8) = "SURF.DAT" Then
                MessageBox.Show("The file (" + filename + ") is not a valid SURF.DAT file.", AppName(), MessageBoxButtons.OK)
                ReadOK = False
                Exit Sub
            End If

            ' The version comes from characters 17 to 19 of the first line. For example, if those
            ' characters read 2.1, version 2.1 is selected.
            Header = Microsoft.VisualBasic.Left(vLine(0), 19)

            ' We want data file version 2.0 or later
            If Microsoft.VisualBasic.Right(Header, 3) = "2.0" Then
                DataFormatted = "2.0"
            ElseIf Microsoft.VisualBasic.Right(Header, 3) = "2.1" Then
                DataFormatted = "2.1"
            Else
                MessageBox.Show("The SURF.DAT file (" + filename + ") must be data format version 2.0 or later.", AppName(), MessageBoxButtons.OK)
                ReadOK = False
                Exit Sub
            End If


            ' find the line before the number of stations
            ' ----
            ' if Version 2.1, we skip 1 more extra lines
            NumberStationLine = CInt(Trim(vLine(1)))
            ' The second line holds a count N. The station header is then at index N+3, or N+4 for
            ' version 2.1, which has one extra line. For example, N=2 in a 2.0 file puts the
            ' header at index 5 and the station names from index 6.
            If DataFormatted = "2.1" Then
                DataSlash = Trim(vLine(NumberStationLine + 3))
                NumberStationLine += 1
            End If
            Header = Trim(vLine(NumberStationLine + 3))
            ' The header is split on single spaces and passed through FilterList; its last element
            ' is then read as the station count.
            slash_list = Microsoft.VisualBasic.Split(Header, " ")
            FilterList(slash_list)
            NumLines = slash_list(slash_list.GetUpperBound(0))

            ' The count sizes the output array: a count of 3 gives bounds 0 to 2 and reads the
            ' three lines after the header.
            ReDim Preserve StationList(CInt(NumLines) - 1)

            If DataFormatted = "2.0" Then
                'ex:  13  12   1  CONVENTIONAL / SATELLITE
                DataSlash = slash_list(slash_list.GetUpperBound(0) - 1)
            End If

            For i = 0 To NumLines - 1
                ' Each station line is trimmed and stored whole, so each list entry is the full
                ' line text.
                StationList(i) = Trim(vLine(NumberStationLine + 4 + i))
            Next

        Catch exeption As Exception
            ' Any exception ends the read with its message shown and ReadOK False; StationList may
            ' already have been resized by then.
            MessageBox.Show(exeption.Message, AppName())
            ReadOK = False
        End Try

    End Sub

    ''' <summary>
    ''' Units can be chosen only at index 2. Indexes 3 to 5 force station pressure to Yes and lock
    ''' both buttons; leaving those indexes unlocks the buttons but keeps Yes checked.
    ''' </summary>
    Private Sub MetFileFormatBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MetFileFormatBox.SelectedIndexChanged

        If MetFileFormatBox.SelectedIndex = 2 Then
            EnglishUnitsButton.Enabled = True
            MetricUnitsButton.Enabled = True
        Else
            EnglishUnitsButton.Enabled = False
            MetricUnitsButton.Enabled = False
        End If

        If MetFileFormatBox.SelectedIndex > 2 And MetFileFormatBox.SelectedIndex < 6 Then
            YesStationPressureButton.Checked = True
            YesStationPressureButton.Enabled = False
            NoStationPressureButton.Enabled = False
        Else
            YesStationPressureButton.Enabled = True
            NoStationPressureButton.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Exactly one cell must be selected, in the file-name column and not on the grid's last row,
    ''' before its row index is passed to ReplaceFileName.
    ''' </summary>
    Private Sub ReplaceButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReplaceButton.Click

        If StationListBox.SelectedCells.Count <> 1 OrElse StationListBox.SelectedCells(0).ColumnIndex <> 0 Then
            MessageBox.Show("Please select only one cell with a file name", AppName(), MessageBoxButtons.OK)
        Else
            If StationListBox.SelectedCells(0).RowIndex = StationListBox.Rows.Count - 1 Then
                MessageBox.Show("No filename to replace", AppName(), MessageBoxButtons.OK)
            Else
                StationListBox.ReplaceFileName(StationListBox.SelectedCells(0).RowIndex)
            End If
        End If


    End Sub

End Class
