''' <summary>
''' Dialog that edits the station settings held in an AppParamsInfo: an optional previous surface
''' file with a checklist of its stations and a format choice, plus a grid of station files with
''' number and time zone. GetParametersFrom loads the controls from a parameter object, and the
''' button and closing handlers compare the controls with AppParamsInfoCopy through FormChanged and,
''' when they differ, write them back with CopyParametersTo, so the caller's object is the shared
''' state. The constructor picks OK/Cancel for standalone use, or Previous/Terminate when the form
''' is one step of a sequence that can go back to the given frmProcOptions. Browsing for a surface
''' file parses its header with ReadPrecipDatFile to fill the station checklist.
''' </summary>
Public Class frmStations
    Public PrevFormCopy As frmProcOptions
    Public AppParamsInfoCopy As AppParamsInfo

    Public Sub New(ByVal form As frmProcOptions, ByVal AppParams As AppParamsInfo, ByVal SequentialMode As Boolean)
        MyBase.New()
        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        If SequentialMode = True Then
            ButtonPrevious.Visible = True
            ButtonTerminate.Visible = True
            ' The previous form is kept only in sequential mode, which is the only mode that makes
            ' the Previous button visible.
            PrevFormCopy = form

        Else
            ButtonOK.Visible = True
            ButtonCancel.Visible = True

        End If

        ' The caller's object itself is held, so saving through CopyParametersTo updates the
        ' caller's parameters.
        AppParamsInfoCopy = AppParams
    End Sub
    ''' <summary>
    ''' Returns True if any control differs from AppParamsInfoCopy and, as a side effect, then sets
    ''' its ParamsEdited flag; it never clears that flag.
    ''' </summary>
    Private Function FormChanged() As Boolean

        Dim Cmp As Boolean = False

        If AppParamsInfoCopy.IsPrevDatUsed <> YesButton.Checked Then
            Cmp = True
        End If

        If AppParamsInfoCopy.PrevDatName <> PrevSurfFileBox.Text Then
            Cmp = True
        End If

        ' With no stored station names, the checklist is not compared at all, whatever it holds.
        If Not IsNothing(AppParamsInfoCopy.PrevStationsName) Then
            If AppParamsInfoCopy.PrevStationsName.Length <> PrevStationsListBox.Items.Count Then
                Cmp = True
            Else

                For i = 0 To PrevStationsListBox.Items.Count - 1

                    ' Both arrays are indexed by the same position, so PrevStationsSelected must
                    ' be at least as long as PrevStationsName.
                    If (AppParamsInfoCopy.PrevStationsSelected(i) <> PrevStationsListBox.GetItemChecked(i)) Then
                        Cmp = True
                        Exit For
                    End If
                Next

            End If
        End If

        ' This call changes the grid before the count below is taken, and callers rely on it
        ' running before CopyParametersTo copies the rows.
        StationListBox.DeleteEmptyRows()

        ' RowCount minus one skips the trailing new-entry row; for example, three stored stations
        ' match a grid of four rows.
        If AppParamsInfoCopy.StationsInfoList.Length <> (StationListBox.RowCount - 1) Then
            Cmp = True
        Else
            For i = 0 To StationListBox.RowCount - 2

                ' Columns 0, 1 and 2 hold FileName, Number and TimeZone, the same order
                ' CopyParametersTo and GetParametersFrom use.
                If AppParamsInfoCopy.StationsInfoList(i).FileName <> StationListBox.Item(0, i).Value Then
                    Cmp = True
                    Exit For
                End If
                If AppParamsInfoCopy.StationsInfoList(i).Number <> StationListBox.Item(1, i).Value Then
                    Cmp = True
                    Exit For
                End If
                If AppParamsInfoCopy.StationsInfoList(i).TimeZone <> StationListBox.Item(2, i).Value Then
                    Cmp = True
                    Exit For
                End If

            Next
        End If

        If Cmp = True Then
            AppParamsInfoCopy.ParamsEdited = True
        End If

        Return Cmp

    End Function

    ''' <summary>
    ''' Returns True unconditionally, so every caller's validation branch always proceeds.
    ''' </summary>
    Private Function ParametersCorrect() As Boolean

        Return True
    End Function


    Private Sub CopyParametersTo(ByVal p As AppParamsInfo)

        p.IsPrevDatUsed = YesButton.Checked()
        Dim i As Integer

        ' When the previous file is not used, the stored name, station arrays and format flag are
        ' left as they were.
        If p.IsPrevDatUsed = True Then

            p.PrevDatName = PrevSurfFileBox.Text

            p.PrevStationsSelectedCount = 0

            ' The arrays are sized to the list box first. If the list box is empty, they end up
            ' empty.
            Array.Resize(p.PrevStationsName, PrevStationsListBox.Items.Count)
            Array.Resize(p.PrevStationsSelected, PrevStationsListBox.Items.Count)
            For i = 0 To PrevStationsListBox.Items.Count - 1

                p.PrevStationsName(i) = PrevStationsListBox.Items.Item(i)

                If (PrevStationsListBox.GetItemChecked(i)) Then
                    p.PrevStationsSelected(i) = True
                    p.PrevStationsSelectedCount = p.PrevStationsSelectedCount + 1
                Else
                    p.PrevStationsSelected(i) = False
                End If

            Next

            ' Index 0 means formatted and any other index means not formatted, mirroring
            ' GetParametersFrom, which writes 0 or 1.
            If FileFormattedBox.SelectedIndex = 0 Then

                p.IsPrevDatFormatted = True

            Else

                p.IsPrevDatFormatted = False

            End If

        End If

        ' Stops before the trailing new-entry row. With only that row present, StationsInfoList
        ' ends up empty.
        Array.Resize(p.StationsInfoList, Math.Max(0, StationListBox.RowCount - 1))
        For j = 0 To StationListBox.RowCount - 2

            p.StationsInfoList(j).FileName = StationListBox.Item(0, j).Value
            p.StationsInfoList(j).Number = StationListBox.Item(1, j).Value
            p.StationsInfoList(j).TimeZone = StationListBox.Item(2, j).Value

        Next

    End Sub

    Public Sub GetParametersFrom(ByVal p As AppParamsInfo)
        Dim i As Integer

        ' Checking YesButton can fire NoButton_CheckedChanged, which resets the format box to 0,
        ' so the format choice is set only afterwards below.
        If p.IsPrevDatUsed Then

            YesButton.Checked() = True

            PrevSurfFileBox.Text = p.PrevDatName


            If Not IsNothing(p.PrevStationsName) Then

                ' Names are appended to whatever the checklist already holds, while the station
                ' grid below is cleared first.
                PrevStationsListBox.Items.AddRange(p.PrevStationsName)

                For i = 0 To p.PrevStationsName.GetUpperBound(0)
                    PrevStationsListBox.SetItemChecked(i, p.PrevStationsSelected(i))
                Next

            End If

            If p.IsPrevDatFormatted Then
                FileFormattedBox.SelectedIndex = 0
            Else
                FileFormattedBox.SelectedIndex = 1
            End If

        Else
            NoButton.Checked() = True
        End If

        ' GetUpperBound on an empty array gives -1, so an empty StationsInfoList adds no rows.
        StationListBox.Rows.Clear()

        If Not IsNothing(p.StationsInfoList) Then

            For i = 0 To p.StationsInfoList.GetUpperBound(0)

                StationListBox.Rows.Add()

                StationListBox.Item(0, i).Value = p.StationsInfoList(i).FileName
                StationListBox.Item(1, i).Value = p.StationsInfoList(i).Number
                StationListBox.Item(2, i).Value = p.StationsInfoList(i).TimeZone
            Next

        End If

    End Sub

    Private Sub ButtonOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        If ParametersCorrect() Then
            ' Both branches close the dialog with OK; only a detected change is written back.
            If FormChanged() Then

                CopyParametersTo(AppParamsInfoCopy)

                Me.DialogResult = Windows.Forms.DialogResult.OK

            Else
                Me.DialogResult = Windows.Forms.DialogResult.OK

            End If

        End If


    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub ButtonPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPrevious.Click
        If ParametersCorrect() Then
            ' Cancel closes this step and the previous form is shown again, with any changes
            ' already saved into the shared parameters.
            If FormChanged() Then
                CopyParametersTo(AppParamsInfoCopy)
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                PrevFormCopy.Show()

            Else
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                PrevFormCopy.Show()
            End If
        End If

    End Sub

    Private Sub ButtonTerminate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonTerminate.Click
        If ParametersCorrect() Then
            If FormChanged() Then
                CopyParametersTo(AppParamsInfoCopy)
                Me.DialogResult = Windows.Forms.DialogResult.OK

            Else
                Me.DialogResult = Windows.Forms.DialogResult.OK

            End If
        End If

    End Sub

    ''' <summary>
    ''' Only a close started by the user asks the question: Yes saves if something changed, No
    ''' closes without saving, Cancel keeps the form open.
    ''' </summary>
    Private Sub frmStations_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            Dim Req As MsgBoxResult

            Req = MsgBox("Do you want to save your changes before closing ? ", MsgBoxStyle.YesNoCancel)

            If Req = MsgBoxResult.Yes Then
                If ParametersCorrect() Then

                    If FormChanged() Then
                        CopyParametersTo(AppParamsInfoCopy)

                    End If
                Else
                    e.Cancel = True
                End If

            ElseIf Req = MsgBoxResult.Cancel Then
                e.Cancel = True
            End If
        End If

    End Sub

    Private Sub BrowseMetFiles_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BrowseMetFiles.Click
        ' The grid's own ImportFileList does the import, starting in the working directory with
        ' the .dat filter first.
        StationListBox.ImportFileList("Station(s) data (*.dat)|*.dat|All (*.*)|*.*", True, "Select station file(s)", AppParamsInfoCopy.WorkingDirectory)
    End Sub
    Private Sub NoButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NoButton.CheckedChanged
        ' Choosing No greys out every previous-file control; choosing Yes enables them and
        ' defaults the format to index 0, which CopyParametersTo reads as formatted.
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

    Private Sub BrowseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BrowseButton.Click
        Dim dlg As New OpenFileDialog

        dlg.FilterIndex = 1
        dlg.RestoreDirectory = True
        dlg.Filter = AppName() & " Surface file (*.dat)|*.dat|All (*.*)|*.*"
        ' The start folder comes from the current file box text and the executable path via
        ' frmMain.GuessBrowsingFolder.
        dlg.InitialDirectory = frmMain.GuessBrowsingFolder(PrevSurfFileBox.Text, AppParamsInfoCopy.ExecutableFile)
        dlg.Title = "Choose a " & AppName() & " surf.dat File"

        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim ReadOK As Boolean
            Dim StationList() As String

            ReadPrecipDatFile(dlg.FileName, ReadOK, StationList)

            If ReadOK Then
                PrevSurfFileBox.Text = dlg.FileName

                ' On a successful read the checklist is replaced, so earlier check marks are lost
                ' and every new station starts unchecked.
                PrevStationsListBox.Items.Clear()
                PrevStationsListBox.Items.AddRange(StationList)

            Else
                ' ReadPrecipDatFile has already shown its own message on each failure path, so
                ' this one follows it.
                MessageBox.Show("Unable to read the station(s) information in the surf.dat file, make sure the header is valid", AppName(), MessageBoxButtons.OK)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Reports through ReadOK and fills StationList with one trimmed name per station line; every
    ''' failure shows a message and sets ReadOK to False instead of throwing.
    ''' </summary>
    Private Sub ReadPrecipDatFile(ByVal filename As String, ByRef ReadOK As Boolean, ByRef StationList() As String)
        Dim line1 As String
        Dim splitted1() As String
        Dim text As String
        Dim i As Integer
        Dim RefStations() As String
        Dim StationStart As Integer
        Dim datVersion As String
        Dim StationNumber As String
        Dim StationStop As String
        Dim LatLongRef As String

        ' Line endings are turned into CR first and the text is then split on CR. CRLF and LF files
        ' therefore yield one entry per line.
        Try
            'We start by checking if the file is valid

            ReadOK = True

            'Read the content of the file into a string
            text = IO.File.ReadAllText(filename)
            'We turn every line ending into a \r

            text = text.Replace(ControlChars.CrLf, ControlChars.Cr).Replace(ControlChars.Lf, ControlChars.Cr)

            'We parse it using CR+LF
            splitted1 = text.Split(ControlChars.CrLf)


            ' We check if the PRECIP.DAT header is correct
            If Microsoft.VisualBasic.Left(Trim(splitted1(0)), 10) <> "PRECIP.DAT" Then
                MessageBox.Show("The file (" & filename & ") is not a valid PRECIP.DAT file.", AppName(), MessageBoxButtons.OK)
                ReadOK = False

                Exit Sub

            End If

            ' The version is taken from characters 17 to 19 of the first line, so a header such as
            ' one ending in 2.1 at that position is accepted.
            line1 = Microsoft.VisualBasic.Left(splitted1(0), 19)

            ' Verification de la version de donnees (ligne 1)

            If Microsoft.VisualBasic.Right(line1, 3) = "2.0" Then

                datVersion = "2.0"

            ElseIf Microsoft.VisualBasic.Right(line1, 3) = "2.1" Then

                datVersion = "2.1"

            Else
                MessageBox.Show("The PRECIP.DAT file (" & filename & ") must be data format version 2.0 or later.", AppName(), MessageBoxButtons.OK)
                ReadOK = False
                Exit Sub

            End If


            'COMMENTS ON LINE 1
            StationStart = CInt(Trim(splitted1(1)))

            ' Entry 1 holds the count of comment lines; a 2.1 file has one extra line, read into
            ' LatLongRef, which moves every later line down by one.
            If datVersion = "2.1" Then

                LatLongRef = Trim(splitted1(StationStart + 3))

                StationStart = StationStart + 1

            End If


            ' READING NUMBER OF STATIONS

            line1 = Trim(splitted1(StationStart + 3))

            ' The station count is the last space-separated token after Utils.FilterList has
            ' processed the tokens, and in version 2.0 the token before it is kept in StationStop.
            RefStations = Microsoft.VisualBasic.Split(line1, " ")
            Utils.FilterList(RefStations)

            StationNumber = RefStations(RefStations.GetUpperBound(0))

            Array.Resize(StationList, StationNumber)

            If datVersion = "2.0" Then
                StationStop = RefStations(RefStations.GetUpperBound(0) - 1)
            End If


            ' Worked example: a 2.0 file with StationStart 1 has its count line at entry 4 and
            ' station names at entries 5 onward; in 2.1 StationStart becomes 2, so the count is at
            ' entry 5 and names start at entry 6.
            For i = 0 To StationNumber - 1
                StationList(i) = Trim(splitted1(StationStart + 4 + i))
            Next


        Catch ex As Exception
            ' Any exception from reading or from an index past the end of the file lands here, for
            ' example a count larger than the lines present.
            MessageBox.Show(ex.Message(), AppName())
            ReadOK = False
        End Try

    End Sub


End Class
