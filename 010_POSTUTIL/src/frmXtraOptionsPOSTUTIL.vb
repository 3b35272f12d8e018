''' <summary>
''' Dialog that edits the meteorological-file, source-option, background-concentration and monthly
''' NH3 settings kept in a PostUtilInfo object. The caller fills the controls through
''' GetParametersFrom. The constructor shows either OK/Cancel buttons or Previous/Terminate buttons,
''' depending on sequential mode. Each accepting button runs ParametersCorrect and then FormChanged.
''' Only when something differs does it write the controls back with CopyParametersTo, set
''' ParamsEdited and refresh the background-file label on the general form. The radio-button
''' handlers enable or hide the background-file inputs and the single 12-column monthly NH3 row to
''' match the chosen background option, reloading values from the stored object.
''' </summary>
Public Class frmXtraOptionsPOSTUTIL

    ''' <summary>
    ''' General form whose BackgroundFileLabel is refreshed by UpdateGeneralFormInfo after accepted
    ''' edits.
    ''' </summary>
    Private GeneralParentForm As frmGeneralInfoPOSTUTIL
    ''' <summary>
    ''' PostUtilInfo given to the constructor. It is read for change detection and for reloading NH3
    ''' values, and it is passed to CopyParametersTo by each accepting button.
    ''' </summary>
    Private PostUtilParamCopy As PostUtilInfo
    ''' <summary>
    ''' Species form reopened by the Previous button; it is assigned only in sequential mode.
    ''' </summary>
    Private SpeciesInfoCopy As frmSpeciesInfoPOSTUTIL

    Public Sub New(ByVal form As frmSpeciesInfoPOSTUTIL, ByVal PostUtilParam As PostUtilInfo, ByVal SequentialMode As Boolean, ByVal ParentForm As frmGeneralInfoPOSTUTIL)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        If SequentialMode Then
            ButtonPrevious.Visible = True
            ButtonTerminate.Visible = True
            SpeciesInfoCopy = form
        Else
            ButtonOK.Visible = True
            ButtonCancel.Visible = True
        End If
        PostUtilParamCopy = PostUtilParam
        GeneralParentForm = ParentForm
        ' MonthlyNH3Table gets its only data row here. Every NH3 access uses row 0 with columns 0
        ' to 11, one per month, and the CheckedChanged handlers test RowCount = 1 to detect this
        ' row.
        MonthlyNH3Table.Rows.Add()

    End Sub

    ''' <summary>
    ''' Mirrors the stored background file path onto the general form, and shows "..." when the
    ''' stored path is empty.
    ''' </summary>
    Private Sub UpdateGeneralFormInfo()
        If PostUtilParamCopy.BackgroundConcentrationFile.Length > 0 Then
            GeneralParentForm.BackgroundFileLabel.Text = PostUtilParamCopy.BackgroundConcentrationFile
        Else
            GeneralParentForm.BackgroundFileLabel.Text = "..."
        End If
    End Sub

    ''' <summary>
    ''' Loads stored values into the controls. Grids are sized to item count + 1 so the last row
    ''' stays the grid's blank entry row: for example, 3 CALMET names give RowCount 4 and fill rows
    ''' 0 to 2. Empty arrays leave a grid untouched.
    ''' </summary>
    Public Sub GetParametersFrom(ByVal PostUtilParam As PostUtilInfo)
        Dim jm As Integer
        ErrorCheckerBox3.Checked = PostUtilParam.ErrorCheckerEnabled(2)
        If PostUtilParam.CalmetFilesName.Length > 0 Then
            CalmetFilesTable.RowCount = PostUtilParam.CalmetFilesName.Length + 1
            For jm = 0 To PostUtilParam.CalmetFilesName.Length - 1
                CalmetFilesTable.Item(0, jm).Value = PostUtilParam.CalmetFilesName(jm)
            Next
            CalmetFilesTable.UpdateHeaderRowsIndex()
        End If
        Met1dFileTexBox.Text = PostUtilParam.Met1dFilesName
        ' The RelHum array sizes the 2d grid, and the temperature and air-density arrays are read
        ' with the same index, so they must be at least as long.
        If PostUtilParam.RelHumFilesName.Length > 0 Then
            Met2dFilesTable.RowCount = PostUtilParam.RelHumFilesName.Length + 1
            For jm = 0 To PostUtilParam.RelHumFilesName.Length - 1
                Met2dFilesTable.Item(0, jm).Value = PostUtilParam.RelHumFilesName(jm)
                Met2dFilesTable.Item(1, jm).Value = PostUtilParam.TemperatureFilesName(jm)
                Met2dFilesTable.Item(2, jm).Value = PostUtilParam.AirDensityFilesName(jm)
            Next
            Met2dFilesTable.UpdateHeaderRowsIndex()
        End If
        ' The ElseIf chain means the first true flag wins if several are set.
        If PostUtilParam.AllCombinedSourcesOption Then
            AllCombinedSourcesButton.Checked = True
        ElseIf PostUtilParam.OneSourceOption Then
            OneSourceGroupButton.Checked = True
        ElseIf PostUtilParam.ALMApplicationOption Then
            ALMApplicationButton.Checked = True
        End If
        BackgroundFileTextBox.Text = PostUtilParam.BackgroundConcentrationFile
        ' Setting Checked on a background option also raises that button's CheckedChanged handler,
        ' which adjusts the background-file controls before the lines below run.
        If PostUtilParam.NoBackgroundUsedOption Then
            NoBackgroundUsedButton.Checked = True
            MonthlyNH3Table.Rows(0).Visible = False
            NH3Button.Enabled = False
            TNH3Button.Enabled = False
        ElseIf PostUtilParam.BackgroundandConcentrationfileOption Then
            BackgroundandConcentratiofileButton.Checked = True
            MonthlyNH3Table.Rows(0).Visible = False
            NH3Button.Enabled = False
            TNH3Button.Enabled = False
        ElseIf PostUtilParam.ConcentrationFileAloneOption Then
            ConcentrationFileAloneButton.Checked = True
            MonthlyNH3Table.Rows(0).Visible = False
            NH3Button.Enabled = False
            TNH3Button.Enabled = False
        ElseIf PostUtilParam.MonthlyaveragedAndFileConcentrationOption Or PostUtilParam.MonthlyAverageConcentrationAloneOption Then
            MonthlyaveragedAndFileConcentrationButton.Checked = PostUtilParam.MonthlyaveragedAndFileConcentrationOption
            MonthlyAverageConcentrationAloneButton.Checked = PostUtilParam.MonthlyAverageConcentrationAloneOption
            TNH3Button.Enabled = True
            NH3Button.Enabled = True
            If PostUtilParam.TotalNH3Selected Then
                TNH3Button.Checked = True
            Else
                NH3Button.Checked = True
            End If
            For jm = 0 To 11
                If PostUtilParam.TotalNH3Selected Then
                    TNH3Button.Checked = True
                    MonthlyNH3Table.Item(jm, 0).Value = PostUtilParam.MonthlyTotalNH3(jm)
                Else
                    MonthlyNH3Table.Item(jm, 0).Value = PostUtilParam.MonthlyGaseousNH3(jm)
                    NH3Button.Checked = True

                End If
            Next


        End If
    End Sub
    ''' <summary>
    ''' Writes the controls into PostUtilParam. If row 0 is the grid's new row, the grid holds no
    ''' data and ReDim to upper bound -1 leaves a zero-length array. Otherwise the last index is
    ''' RowCount - 2, which skips the trailing entry row: 3 names plus the entry row give RowCount 4
    ''' and indices 0 to 2.
    ''' </summary>
    Private Sub CopyParametersTo(ByVal PostUtilParam As PostUtilInfo)
        Dim jm As Integer
        ' The error-checker flag goes to the stored PostUtilParamCopy; every call site passes that
        ' same object as PostUtilParam.
        PostUtilParamCopy.ErrorCheckerEnabled(2) = ErrorCheckerBox3.Checked
        If Not CalmetFilesTable.Rows(0).IsNewRow Then
            ReDim Preserve PostUtilParam.CalmetFilesName(CalmetFilesTable.RowCount - 2)
            For jm = 0 To CalmetFilesTable.RowCount - 2
                PostUtilParam.CalmetFilesName(jm) = CalmetFilesTable.Item(0, jm).Value
            Next
        Else
            ReDim Preserve PostUtilParam.CalmetFilesName(-1)
        End If
        If Met1dFileTexBox.Text.Length > 0 Then
            PostUtilParam.Met1dFilesName = Met1dFileTexBox.Text
        Else
            PostUtilParam.Met1dFilesName = ""
        End If
        ' The three 2d arrays are resized together so that index jm always refers to one grid row.
        If Not Met2dFilesTable.Rows(0).IsNewRow Then
            ReDim Preserve PostUtilParam.RelHumFilesName(Met2dFilesTable.RowCount - 2)
            ReDim Preserve PostUtilParam.TemperatureFilesName(Met2dFilesTable.RowCount - 2)
            ReDim Preserve PostUtilParam.AirDensityFilesName(Met2dFilesTable.RowCount - 2)
            For jm = 0 To Met2dFilesTable.RowCount - 2
                PostUtilParam.RelHumFilesName(jm) = Met2dFilesTable.Item(0, jm).Value
                PostUtilParam.TemperatureFilesName(jm) = Met2dFilesTable.Item(1, jm).Value
                PostUtilParam.AirDensityFilesName(jm) = Met2dFilesTable.Item(2, jm).Value
            Next
        Else
            ReDim Preserve PostUtilParam.RelHumFilesName(-1)
            ReDim Preserve PostUtilParam.TemperatureFilesName(-1)
            ReDim Preserve PostUtilParam.AirDensityFilesName(-1)
        End If
        PostUtilParam.AllCombinedSourcesOption = AllCombinedSourcesButton.Checked
        PostUtilParam.OneSourceOption = OneSourceGroupButton.Checked
        PostUtilParam.ALMApplicationOption = ALMApplicationButton.Checked
        PostUtilParam.NoBackgroundUsedOption = NoBackgroundUsedButton.Checked
        PostUtilParam.BackgroundandConcentrationfileOption = BackgroundandConcentratiofileButton.Checked
        PostUtilParam.ConcentrationFileAloneOption = ConcentrationFileAloneButton.Checked
        PostUtilParam.MonthlyAverageConcentrationAloneOption = MonthlyAverageConcentrationAloneButton.Checked
        PostUtilParam.MonthlyaveragedAndFileConcentrationOption = MonthlyaveragedAndFileConcentrationButton.Checked
        ' The background path is saved only for the two file-based options; for the others the
        ' previously stored path is kept.
        If PostUtilParam.BackgroundandConcentrationfileOption Or PostUtilParam.ConcentrationFileAloneOption Then
            PostUtilParam.BackgroundConcentrationFile = BackgroundFileTextBox.Text
        End If
        ' Only the unit currently selected receives the grid values; the other array is filled
        ' with -999 for all twelve months. Non-monthly options leave both arrays as they were.
        If PostUtilParam.MonthlyAverageConcentrationAloneOption Or PostUtilParam.MonthlyaveragedAndFileConcentrationOption Then
            PostUtilParam.TotalNH3Selected = TNH3Button.Checked
            If PostUtilParam.TotalNH3Selected Then
                For jm = 0 To 11
                    PostUtilParam.MonthlyTotalNH3(jm) = MonthlyNH3Table.Item(jm, 0).Value
                    PostUtilParam.MonthlyGaseousNH3(jm) = -999
                Next
            Else
                For jm = 0 To 11
                    PostUtilParam.MonthlyTotalNH3(jm) = -999
                    PostUtilParam.MonthlyGaseousNH3(jm) = MonthlyNH3Table.Item(jm, 0).Value
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Checks the entries before they are accepted. All file and NH3 checks run only when
    ''' ErrorCheckerBox3 is checked; otherwise the function returns True after the empty-row
    ''' deletion. The first problem found shows a message and returns False.
    ''' </summary>
    Private Function ParametersCorrect() As Boolean
        Dim AtLeastOneCalmetFile As Boolean = False
        Dim jm As Integer
        Dim FileName, FilePath As String
        Dim ic, ir As Integer
        Dim MET1dFileEntered As Boolean = False
        Dim MET2dFilesEntered As Boolean = False
        CalmetFilesTable.DeleteEmptyRows()
        Met2dFilesTable.DeleteEmptyRows()
        If ErrorCheckerBox3.Checked Then
            ' Every non-blank CALMET name is checked for existence.
            For ic = 0 To CalmetFilesTable.RowCount - 1
                FileName = Trim(CalmetFilesTable.Item(0, ic).Value)
                If FileName.Length > 0 Then
                    FilePath = PostUtilParamCopy.WorkingDirectory & "\" & FileName
                    ' A name passes if it exists as written or when joined to WorkingDirectory.
                    ' For example, "a.dat" with WorkingDirectory "C:\run" is also tried as
                    ' "C:\run\a.dat".
                    If Not IO.File.Exists(FileName) And Not IO.File.Exists(FilePath) Then
                        MsgBox("Calmet File " & FileName & " does not exist", MsgBoxStyle.Exclamation)
                        Return False
                    Else
                        AtLeastOneCalmetFile = True
                    End If
                End If
            Next
            FileName = Trim(Met1dFileTexBox.Text)
            If FileName.Length > 0 Then
                FilePath = PostUtilParamCopy.WorkingDirectory & "\" & FileName
                If Not IO.File.Exists(FileName) And Not IO.File.Exists(FilePath) Then
                    MsgBox("The 1d met File " & FileName & " does not exist", MsgBoxStyle.Exclamation)
                    Return False
                Else
                    MET1dFileEntered = True
                End If
            End If
            ' Whether 2d files were entered is decided from row 0's three cells only.
            For ic = 0 To 2
                If Trim(Met2dFilesTable.Item(ic, 0).Value).Length > 0 Then
                    MET2dFilesEntered = True
                End If
            Next
            ' Exactly one kind of met input is allowed: any two of CALMET, 1d and 2d together
            ' fail, and none at all also fails.
            If (AtLeastOneCalmetFile And MET1dFileEntered) Or (AtLeastOneCalmetFile And MET2dFilesEntered) Or (MET1dFileEntered And MET2dFilesEntered) Then
                MsgBox("Only one type of Met file must be entered", MsgBoxStyle.Exclamation)
                Return False
            ElseIf Not AtLeastOneCalmetFile And Not MET1dFileEntered And Not MET2dFilesEntered Then
                MsgBox("No met file has been entered", MsgBoxStyle.Exclamation)
                Return False
            End If
            Dim NumberOfRelHumFiles, NumberOfTemperatureFiles, NumberOfAirDensityFiles As Integer
            NumberOfRelHumFiles = 0
            NumberOfTemperatureFiles = 0
            NumberOfAirDensityFiles = 0
            ' The loop runs through RowCount - 2, so the final entry row is skipped. Every other
            ' row must have all three names filled in, and each name must exist.
            For ir = 0 To Met2dFilesTable.RowCount - 2
                FileName = Trim(Met2dFilesTable.Item(0, ir).Value)
                If FileName.Length > 0 Then
                    FilePath = PostUtilParamCopy.WorkingDirectory & "\" & FileName
                    If Not IO.File.Exists(FileName) And Not IO.File.Exists(FilePath) Then
                        MsgBox("The Relative humitdity file " & FileName & " does not exist", MsgBoxStyle.Exclamation)
                        Return False
                    Else
                        NumberOfRelHumFiles = NumberOfRelHumFiles + 1
                    End If
                Else
                    MsgBox("The Relative humitdity file at row " & ir + 1 & " is missing", MsgBoxStyle.Exclamation)
                    Return False
                End If
                FileName = Trim(Met2dFilesTable.Item(1, ir).Value)
                If FileName.Length > 0 Then
                    FilePath = PostUtilParamCopy.WorkingDirectory & "\" & FileName
                    If Not IO.File.Exists(FileName) And Not IO.File.Exists(FilePath) Then
                        MsgBox("The Temperature file " & FileName & " does not exist", MsgBoxStyle.Exclamation)
                        Return False
                    Else
                        NumberOfTemperatureFiles = NumberOfTemperatureFiles + 1
                    End If
                Else
                    MsgBox("The Temperature file at row " & ir + 1 & " is missing", MsgBoxStyle.Exclamation)
                    Return False
                End If
                FileName = Trim(Met2dFilesTable.Item(2, ir).Value)
                If FileName.Length > 0 Then
                    FilePath = PostUtilParamCopy.WorkingDirectory & "\" & FileName
                    If Not IO.File.Exists(FileName) And Not IO.File.Exists(FilePath) Then
                        MsgBox("The Air density file " & FileName & " does not exist", MsgBoxStyle.Exclamation)
                        Return False
                    Else
                        NumberOfAirDensityFiles = NumberOfAirDensityFiles + 1
                    End If
                Else
                    MsgBox("The Air density file at row " & ir + 1 & " is missing", MsgBoxStyle.Exclamation)
                    Return False
                End If
            Next
            If NumberOfRelHumFiles <> NumberOfTemperatureFiles Or NumberOfRelHumFiles <> NumberOfAirDensityFiles Or NumberOfTemperatureFiles <> NumberOfAirDensityFiles Then
                MsgBox("The number of 2d met files must be the same for each column", MsgBoxStyle.Exclamation)
                Return False
            End If
            ' Negative NH3 values are rejected only while the NH3 row is visible, that is, while a
            ' monthly option has shown it.
            For jm = 0 To 11
                If MonthlyNH3Table.Rows(0).Visible AndAlso MonthlyNH3Table.Item(jm, 0).Value < 0.0 Then
                    MsgBox("NH3 concentrations must be non-negative", MsgBoxStyle.Exclamation)
                    Return False
                End If
            Next

        End If
        Return True
    End Function
    ''' <summary>
    ''' Returns True at the first difference between the stored object and the controls, comparing
    ''' file names case-insensitively. Grid lengths are compared as RowCount - 1: two stored CALMET
    ''' names and RowCount 3 count as equal, and the names are then compared row by row.
    ''' </summary>
    Private Function FormChanged() As Boolean
        Dim jm As Integer
        If PostUtilParamCopy.ErrorCheckerEnabled(2) <> ErrorCheckerBox3.Checked Then
            Return True
        ElseIf PostUtilParamCopy.CalmetFilesName.Length <> CalmetFilesTable.RowCount - 1 Then
            Return True
        Else
            For jm = 0 To PostUtilParamCopy.CalmetFilesName.Length - 1
                If PostUtilParamCopy.CalmetFilesName(jm).ToUpper <> CalmetFilesTable.Item(0, jm).Value.ToString().ToUpper Then
                    Return True
                End If
            Next
        End If
        If PostUtilParamCopy.Met1dFilesName.ToUpper <> Met1dFileTexBox.Text.ToUpper Then
            Return True
        End If
        If PostUtilParamCopy.RelHumFilesName.Length <> Met2dFilesTable.RowCount - 1 Then
            Return True
        Else
            For jm = 0 To PostUtilParamCopy.RelHumFilesName.Length - 1
                If PostUtilParamCopy.RelHumFilesName(jm).ToUpper <> Met2dFilesTable.Item(0, jm).Value.ToString().ToUpper Then
                    Return True
                End If
                If PostUtilParamCopy.TemperatureFilesName(jm).ToUpper <> Met2dFilesTable.Item(1, jm).Value.ToString().ToUpper Then
                    Return True
                End If
                If PostUtilParamCopy.AirDensityFilesName(jm).ToUpper <> Met2dFilesTable.Item(2, jm).Value.ToString().ToUpper Then
                    Return True
                End If
            Next
        End If
        If PostUtilParamCopy.AllCombinedSourcesOption <> AllCombinedSourcesButton.Checked Then
            Return True
        End If
        If PostUtilParamCopy.OneSourceOption <> OneSourceGroupButton.Checked Then
            Return True
        End If
        If PostUtilParamCopy.ALMApplicationOption <> ALMApplicationButton.Checked Then
            Return True
        End If
        If PostUtilParamCopy.BackgroundConcentrationFile.ToUpper <> BackgroundFileTextBox.Text.ToUpper Then
            Return True
        End If
        If PostUtilParamCopy.NoBackgroundUsedOption <> NoBackgroundUsedButton.Checked Then
            Return True
        End If
        If PostUtilParamCopy.BackgroundandConcentrationfileOption <> BackgroundandConcentratiofileButton.Checked Then
            Return True
        End If
        If PostUtilParamCopy.ConcentrationFileAloneOption <> ConcentrationFileAloneButton.Checked Then
            Return True
        End If
        If PostUtilParamCopy.MonthlyAverageConcentrationAloneOption <> MonthlyAverageConcentrationAloneButton.Checked Then
            Return True
        End If
        If PostUtilParamCopy.MonthlyaveragedAndFileConcentrationOption <> MonthlyaveragedAndFileConcentrationButton.Checked Then
            Return True
        End If
        ' Together these two tests detect TotalNH3Selected and TNH3Button.Checked disagreeing in
        ' either direction.
        If PostUtilParamCopy.TotalNH3Selected And Not TNH3Button.Checked Then
            Return True
        End If
        If Not PostUtilParamCopy.TotalNH3Selected And TNH3Button.Checked Then
            Return True
        End If
        ' Monthly values are compared only when a monthly option is checked. Each cell is
        ' converted with CDbl and compared against the array for the unit currently selected.
        If MonthlyAverageConcentrationAloneButton.Checked Or MonthlyaveragedAndFileConcentrationButton.Checked Then
            For jm = 0 To 11
                If NH3Button.Checked Then
                    If PostUtilParamCopy.MonthlyGaseousNH3(jm) <> CDbl(MonthlyNH3Table.Item(jm, 0).Value) Then
                        Return True
                    End If
                Else
                    If PostUtilParamCopy.MonthlyTotalNH3(jm) <> CDbl(MonthlyNH3Table.Item(jm, 0).Value) Then
                        Return True
                    End If
                End If
            Next
        End If
        Return False

    End Function

    ''' <summary>
    ''' If validation fails, DialogResult stays unset and the dialog remains open. When nothing
    ''' changed, ParamsEdited becomes False and nothing is copied, but the dialog still returns OK.
    ''' </summary>
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        If ParametersCorrect() Then
            If FormChanged() Then
                PostUtilParamCopy.ParamsEdited = True
                CopyParametersTo(PostUtilParamCopy)
                UpdateGeneralFormInfo()
            Else
                PostUtilParamCopy.ParamsEdited = False
            End If
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If

    End Sub

    ''' <summary>
    ''' Closes with Cancel without copying anything back.
    ''' </summary>
    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Validates and copies exactly as OK does, but always returns Cancel and reopens the species
    ''' form. The two branches differ only in ParamsEdited and in whether values are copied.
    ''' </summary>
    Private Sub ButtonPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrevious.Click
        If ParametersCorrect() Then
            If FormChanged() Then
                PostUtilParamCopy.ParamsEdited = True
                CopyParametersTo(PostUtilParamCopy)
                UpdateGeneralFormInfo()
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                SpeciesInfoCopy.Show()
            Else
                PostUtilParamCopy.ParamsEdited = False
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                SpeciesInfoCopy.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same validate, compare and copy sequence as OK, ending with DialogResult OK.
    ''' </summary>
    Private Sub ButtonTerminate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTerminate.Click
        If ParametersCorrect() Then
            If FormChanged() Then
                PostUtilParamCopy.ParamsEdited = True
                CopyParametersTo(PostUtilParamCopy)
                UpdateGeneralFormInfo()
            Else
                PostUtilParamCopy.ParamsEdited = False
            End If
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' CALMET names are added through the grid's ImportFileList, with a .dat filter and a start in
    ''' WorkingDirectory.
    ''' </summary>
    Private Sub BrowseCalmetFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseCalmetFiles.Click
        CalmetFilesTable.ImportFileList("CALMET data (*.dat)|*.dat|All (*.*)|*.*", False, "Choose a CALMET data File", PostUtilParamCopy.WorkingDirectory)
    End Sub

    Private Sub BrwoseMet1dFileButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrwoseMet1dFileButton.Click
        Dim Arq As New OpenFileDialog
        ' FilterIndex is 1-based, so the *.dat entry is the default filter.
        Arq.FilterIndex = 1
        Arq.RestoreDirectory = True
        Arq.Filter = "Met 1d  Data file (*.dat)|*.dat|All (*.*)|*.*"
        ' The starting folder comes from GuessBrowsingFolder, which is given the current text.
        Arq.InitialDirectory = PostUtilParamCopy.ConfigFileCopy.GuessBrowsingFolder(Met1dFileTexBox.Text)
        Arq.Title = "Choose a Met 1d Data file File"
        If Arq.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Met1dFileTexBox.Text = Arq.FileName
        End If
    End Sub

    ''' <summary>
    ''' The column of the first selected cell decides which file type the Replace call asks for; a
    ''' selection outside columns 0 to 2 does nothing.
    ''' </summary>
    Private Sub Browse2dMetfilesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Browse2dMetfilesButton.Click
        If Met2dFilesTable.SelectedCells.Count > 0 Then
            If Met2dFilesTable.SelectedCells(0).ColumnIndex = 0 Then
                Met2dFilesTable.Replace("Rel. Hum. 2d data (*.dat)|*.dat|All (*.*)|*.*", False, "Choose a relative humidity File")
            ElseIf Met2dFilesTable.SelectedCells(0).ColumnIndex = 1 Then
                Met2dFilesTable.Replace("Temperature 2d data (*.dat)|*.dat|All (*.*)|*.*", False, "Choose a temperature File")
            ElseIf Met2dFilesTable.SelectedCells(0).ColumnIndex = 2 Then
                Met2dFilesTable.Replace("Air density 2d data (*.dat)|*.dat|All (*.*)|*.*", False, "Choose an air density File")
            End If
        Else
            MsgBox("To enter a file, please select a cell in the table", MsgBoxStyle.Information)
        End If
    End Sub
    
    Private Sub BrowseBackgroundFileButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseBackgroundFileButton.Click
        Dim Arq As New OpenFileDialog
        Arq.FilterIndex = 1
        Arq.RestoreDirectory = True
        Arq.Filter = "Background  data file (*.dat)|*.dat|All (*.*)|*.*"
        Arq.InitialDirectory = PostUtilParamCopy.ConfigFileCopy.GuessBrowsingFolder(BackgroundFileTextBox.Text)
        Arq.Title = "Choose a background concentrations file"
        If Arq.ShowDialog() = Windows.Forms.DialogResult.OK Then
            BackgroundFileTextBox.Text = Arq.FileName
        End If
    End Sub

    ''' <summary>
    ''' Cancelling the validation keeps the user in the cell until IsNumeric accepts the text.
    ''' </summary>
    Private Sub NH3Tables_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles MonthlyNH3Table.CellValidating
        If Not IsNumeric(e.FormattedValue) Then
            MsgBox("Concentration must be numerical value")
            e.Cancel = True
        End If
    End Sub


    ''' <summary>
    ''' A radio button's CheckedChanged fires on unchecking as well, so each background handler acts
    ''' only when its own button becomes checked. With no background, the file inputs are disabled
    ''' and the NH3 row is hidden.
    ''' </summary>
    Private Sub NoBackgroundUsedButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NoBackgroundUsedButton.CheckedChanged
        If NoBackgroundUsedButton.Checked Then
            BackgroundFileTextBox.Enabled = False
            BrowseBackgroundFileButton.Enabled = False

            If MonthlyNH3Table.RowCount = 1 Then
                NH3Button.Enabled = False
                TNH3Button.Enabled = False
                MonthlyNH3Table.Rows(0).Visible = False
                NH3Button.Enabled = False
                TNH3Button.Enabled = False

            End If
        End If
    End Sub


    ''' <summary>
    ''' File-based options enable the background-file inputs and hide the NH3 row.
    ''' </summary>
    Private Sub BackgroundandConcentratiofileButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BackgroundandConcentratiofileButton.CheckedChanged
        If BackgroundandConcentratiofileButton.Checked Then
            BackgroundFileTextBox.Enabled = True
            BrowseBackgroundFileButton.Enabled = True
            If MonthlyNH3Table.RowCount = 1 Then
                MonthlyNH3Table.Rows(0).Visible = False
                NH3Button.Enabled = False
                TNH3Button.Enabled = False
            End If
        End If
    End Sub

    Private Sub ConcentrationFileAloneButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConcentrationFileAloneButton.CheckedChanged
        If ConcentrationFileAloneButton.Checked Then
            BackgroundFileTextBox.Enabled = True
            BrowseBackgroundFileButton.Enabled = True
            If MonthlyNH3Table.RowCount = 1 Then
                MonthlyNH3Table.Rows(0).Visible = False
                NH3Button.Enabled = False
                TNH3Button.Enabled = False
            End If

        End If
    End Sub

    ''' <summary>
    ''' Shows the NH3 row and reloads the twelve stored values for the checked unit. If TNH3Button
    ''' is not checked, gaseous values load and NH3Button is checked, which also raises
    ''' NH3Button_CheckedChanged.
    ''' </summary>
    Private Sub MonthlyaveragedAndFileConcentrationButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MonthlyaveragedAndFileConcentrationButton.CheckedChanged
        If MonthlyaveragedAndFileConcentrationButton.Checked Then
            BackgroundFileTextBox.Enabled = False
            BrowseBackgroundFileButton.Enabled = False
            If MonthlyNH3Table.RowCount = 1 Then
                MonthlyNH3Table.Rows(0).Visible = True
                NH3Button.Enabled = True
                TNH3Button.Enabled = True
                For jm = 0 To 11
                    If TNH3Button.Checked Then
                        TNH3Button.Checked = True
                        MonthlyNH3Table.Item(jm, 0).Value = PostUtilParamCopy.MonthlyTotalNH3(jm)

                    Else
                        MonthlyNH3Table.Item(jm, 0).Value = PostUtilParamCopy.MonthlyGaseousNH3(jm)
                        NH3Button.Checked = True
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same NH3 row handling as the averaged-plus-file option, without changing the background-file
    ''' inputs.
    ''' </summary>
    Private Sub MonthlyAverageConcentrationAloneButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MonthlyAverageConcentrationAloneButton.CheckedChanged
        If MonthlyAverageConcentrationAloneButton.Checked Then
            If MonthlyNH3Table.RowCount = 1 Then
                MonthlyNH3Table.Rows(0).Visible = True
                NH3Button.Enabled = True
                TNH3Button.Enabled = True
                For jm = 0 To 11
                    If TNH3Button.Checked Then
                        TNH3Button.Checked = True
                        MonthlyNH3Table.Item(jm, 0).Value = PostUtilParamCopy.MonthlyTotalNH3(jm)

                    Else
                        MonthlyNH3Table.Item(jm, 0).Value = PostUtilParamCopy.MonthlyGaseousNH3(jm)
                        NH3Button.Checked = True
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs whenever NH3Button is checked or unchecked. It overwrites the row with the stored
    ''' gaseous values, discarding unsaved edits in the row.
    ''' </summary>
    Private Sub NH3Button_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NH3Button.CheckedChanged
        For jm = 0 To 11
            MonthlyNH3Table.Item(jm, 0).Value = PostUtilParamCopy.MonthlyGaseousNH3(jm)
        Next
    End Sub

    ''' <summary>
    ''' Overwrites the row with the stored totals. If CopyParametersTo last saved gaseous values,
    ''' every MonthlyTotalNH3 entry is -999, so all twelve columns show -999.
    ''' </summary>
    Private Sub TNH3Button_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TNH3Button.CheckedChanged

        For jm = 0 To 11
            MonthlyNH3Table.Item(jm, 0).Value = PostUtilParamCopy.MonthlyTotalNH3(jm)
        Next
    End Sub
End Class
