''' <summary>
''' Lets the user edit the coastline-processing settings held in an AppParamsInfo object, either as
''' one step of a sequential wizard or as a stand-alone OK/Cancel dialog. The constructor picks
''' which navigation buttons appear but does not fill the controls, so callers follow it with
''' GetParametersFrom. Every leaving path runs ParametersCorrect first, then FormChanged, and calls
''' CopyParametersTo only when some control differs from the stored value. Next hides this form and
''' opens frmDiscXYPoints modally on the same AppParamsInfo, passing itself so that step can return
''' here.
''' </summary>
Public Class frmProcCoast
    ''' <summary>
    ''' Assigned only in sequential mode; in stand-alone mode it stays Nothing, which is acceptable
    ''' only because the Previous button is never made visible there.
    ''' </summary>
    Public PrevFormCopy As Form
    ''' <summary>
    ''' Created anew on each Next click and disposed as soon as its modal ShowDialog returns.
    ''' </summary>
    Public NextFormCopy As frmDiscXYPoints
    ''' <summary>
    ''' The settings object that FormChanged compares against and CopyParametersTo writes into; it
    ''' is also handed on to the next step.
    ''' </summary>
    Public AppParamsInfoCopy As AppParamsInfo

    ''' <summary>
    ''' Only the buttons set Visible here are shown; the rest keep their designer state, so each
    ''' mode gets exactly its own navigation set.
    ''' </summary>
    Sub New(ByVal f As Form, ByVal p As AppParamsInfo, ByVal SequentialMode As Boolean)
        InitializeComponent()
        If SequentialMode Then
            ButtonPrevious.Visible = True
            ' When XY elevations are already processed the wizard can continue to the next step;
            ' otherwise Terminate ends the sequence on this form.
            If p.XYElevationsProcessed = True Then
                ButtonNext.Visible = True
            Else
                ButtonTerminate.Visible = True
            End If
            PrevFormCopy = f
        Else
            ButtonOK.Visible = True
            ButtonCancel.Visible = True
        End If
        AppParamsInfoCopy = p
    End Sub
    ''' <summary>
    ''' Compares every stored parameter with its control; because Or does not short-circuit, all
    ''' thirteen comparisons run. A change sets ParamsEdited, but nothing here ever clears it, so
    ''' the flag stays set for later forms.
    ''' </summary>
    Private Function FormChanged() As Boolean
        Dim ParameterChanged As Boolean = False
        If AppParamsInfoCopy.RawCoastDataUsed <> RawDataButton.Checked _
        Or AppParamsInfoCopy.DataPointFileName <> DataPointFileBox.Text _
        Or AppParamsInfoCopy.BLNFileName <> BLNFileBox.Text _
        Or AppParamsInfoCopy.MissingDataOceanIndex <> MissingOceanDataTreatmentList.SelectedIndex _
        Or AppParamsInfoCopy.MissingDataMainIndex <> MissingMainlandDataTreatmentList.SelectedIndex _
        Or AppParamsInfoCopy.NoisyDataOceanIndex <> NoisyOceanDataTreatmentList.SelectedIndex _
        Or AppParamsInfoCopy.NoisyDataMainIndex <> NoisyMainlandDataTreatmentList.SelectedIndex _
        Or AppParamsInfoCopy.DefElevationOcean <> DefaultOceanTerrainElevBox.Text _
        Or AppParamsInfoCopy.DefElevationMain <> DefaultMainLandTerrainElevationBox.Text _
        Or AppParamsInfoCopy.MinElevationOcean <> MinOceanTerrainElevationBox.Text _
        Or AppParamsInfoCopy.MinElevationMain <> MinMainLandTerrainElevationBox.Text _
        Or AppParamsInfoCopy.InterpolationCarriedOut <> InterpolationCarriedOutYesButton.Checked _
        Or AppParamsInfoCopy.InterpolationSearchRadius <> SearchRadiusBox.Text Then ParameterChanged = True
        If ParameterChanged Then
            AppParamsInfoCopy.ParamsEdited = True
        End If
        Return ParameterChanged
    End Function
    ''' <summary>
    ''' Unchecking ErrorCheckerEnabled skips every check and accepts whatever is entered. The
    ''' elevation boxes are not validated here, only the search radius and the chosen file.
    ''' </summary>
    Private Function ParametersCorrect() As Boolean
        If ErrorCheckerEnabled.Checked = False Then
            Return True
        End If
        ' The radius is checked only when interpolation is on: "2.5" passes, while "0", "-3" and
        ' "abc" each show a message and return False.
        If InterpolationCarriedOutYesButton.Checked Then
            If IsNumeric(SearchRadiusBox.Text) Then
                Dim SearchRadius As Double = SearchRadiusBox.Text
                If SearchRadius <= 0.0 Then
                    MessageBox.Show("Search radius must be positive", AppName(), MessageBoxButtons.OK)
                    Return False
                End If
            Else
                MessageBox.Show("Search radius is not numerical", AppName(), MessageBoxButtons.OK)
                Return False
            End If
        End If
        If RawDataButton.Checked Then
            ' A raw file counts as found if it exists as typed, if IsFileWithRelPathExist finds it
            ' relative to the parameters, or if it exists inside the working directory after the
            ' name is expanded with GetLongPathName. The error is shown only when all three
            ' lookups fail.
            If (Not IO.File.Exists(DataPointFileBox.Text)) And (Not AppParamsInfoCopy.IsFileWithRelPathExist(DataPointFileBox.Text, "")) And (Not IO.File.Exists(Utils.GetLongPathName(AppParamsInfoCopy.WorkingDirectory & "\" & DataPointFileBox.Text, DirectoryPathLength.WindowsXP))) Then
                MessageBox.Show("Unable to find raw coatline data file", AppName(), MessageBoxButtons.OK)
                Return False
            End If
        Else
            ' Same three-way lookup for the BLN file, used only when BLN data is selected.
            If (Not IO.File.Exists(BLNFileBox.Text)) And (Not AppParamsInfoCopy.IsFileWithRelPathExist(BLNFileBox.Text, "")) And (Not IO.File.Exists(Utils.GetLongPathName(AppParamsInfoCopy.WorkingDirectory & "\" & BLNFileBox.Text, DirectoryPathLength.WindowsXP))) Then
                MessageBox.Show("Unable to find bln coatline data file", AppName(), MessageBoxButtons.OK)
                Return False
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' Writes every control unconditionally; callers call it only after FormChanged has reported a
    ''' difference.
    ''' </summary>
    Private Sub CopyParametersTo(ByVal p As AppParamsInfo)
        p.RawCoastDataUsed = RawDataButton.Checked
        p.DataPointFileName = DataPointFileBox.Text
        p.BLNFileName = BLNFileBox.Text
        p.MissingDataOceanIndex = MissingOceanDataTreatmentList.SelectedIndex
        p.MissingDataMainIndex = MissingMainlandDataTreatmentList.SelectedIndex
        p.NoisyDataOceanIndex = NoisyOceanDataTreatmentList.SelectedIndex
        p.NoisyDataMainIndex = NoisyMainlandDataTreatmentList.SelectedIndex
        p.DefElevationOcean = DefaultOceanTerrainElevBox.Text
        p.DefElevationMain = DefaultMainLandTerrainElevationBox.Text
        p.MinElevationOcean = MinOceanTerrainElevationBox.Text
        p.MinElevationMain = MinMainLandTerrainElevationBox.Text
        p.InterpolationCarriedOut = InterpolationCarriedOutYesButton.Checked
        p.InterpolationSearchRadius = SearchRadiusBox.Text
    End Sub
    ''' <summary>
    ''' Loads the controls from p. Changing Checked values here fires the radio-button handlers, so
    ''' the enabled state of the file box and radius box follows the loaded settings.
    ''' </summary>
    Public Sub GetParametersFrom(ByVal p As AppParamsInfo)
        If p.RawCoastDataUsed Then
            RawDataButton.Checked = True
        Else
            RawDataButton.Checked = False
        End If
        ' Setting the BLN button to the opposite value keeps the pair consistent, so exactly one
        ' of the two data-source handlers runs its enabling branch.
        BLNDataButton.Checked = Not RawDataButton.Checked
        DataPointFileBox.Text = p.DataPointFileName
        BLNFileBox.Text = p.BLNFileName
        MissingOceanDataTreatmentList.SelectedIndex = p.MissingDataOceanIndex
        MissingMainlandDataTreatmentList.SelectedIndex = p.MissingDataMainIndex
        NoisyOceanDataTreatmentList.SelectedIndex = p.NoisyDataOceanIndex
        NoisyMainlandDataTreatmentList.SelectedIndex = p.NoisyDataMainIndex
        DefaultOceanTerrainElevBox.Text = p.DefElevationOcean
        DefaultMainLandTerrainElevationBox.Text = p.DefElevationMain
        MinOceanTerrainElevationBox.Text = p.MinElevationOcean
        MinMainLandTerrainElevationBox.Text = p.MinElevationMain
        ' When this value changes, InterpolationCarriedOutYesButton_CheckedChanged sets the No
        ' button and the radius box to match.
        If p.InterpolationCarriedOut Then
            InterpolationCarriedOutYesButton.Checked = True
        Else
            InterpolationCarriedOutYesButton.Checked = False
        End If
        SearchRadiusBox.Text = p.InterpolationSearchRadius
    End Sub

    ''' <summary>
    ''' With invalid parameters DialogResult is not set, so the dialog stays open for correction.
    ''' Both branches return OK, and only the changed branch saves.
    ''' </summary>
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        If ParametersCorrect() Then
            If FormChanged() Then
                CopyParametersTo(AppParamsInfoCopy)
                DialogResult = DialogResult.OK '                           'set return value for calling form
            Else
                DialogResult = DialogResult.OK '                           'set return value for calling form
            End If
        End If
    End Sub
    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub
    ''' <summary>
    ''' Saves any valid changes, closes this step with Cancel and shows the form this one was built
    ''' from.
    ''' </summary>
    Private Sub ButtonPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrevious.Click
        If ParametersCorrect() Then
            If FormChanged() Then
                CopyParametersTo(AppParamsInfoCopy)
                DialogResult = DialogResult.Cancel
                PrevFormCopy.Show()
            Else
                DialogResult = DialogResult.Cancel
                PrevFormCopy.Show()
            End If
        End If
    End Sub
    Private Sub ButtonNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNext.Click
        ' Nothing sets this to False, so once the parameters pass their checks, Next always
        ' proceeds, whether or not anything changed.
        Dim ProcessCoastLine As Boolean = True
        If ParametersCorrect() Then
            If FormChanged() Then
                CopyParametersTo(AppParamsInfoCopy)
                ProcessCoastLine = True
            End If
            If ProcessCoastLine Then
                ' This form is hidden rather than closed, and Me is passed so the next step's
                ' Previous button can show it again.
                Me.Hide()
                NextFormCopy = New frmDiscXYPoints(Me, AppParamsInfoCopy, True)
                NextFormCopy.GetParametersFrom(AppParamsInfoCopy)
                ' Blocks until the next step closes; disposing it afterwards frees it, and a later
                ' Next click builds a fresh one.
                NextFormCopy.ShowDialog(Me)
                NextFormCopy.Dispose()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Prompts only when the user closes the window; closes that have other reasons skip the
    ''' prompt. No closes without saving, and Cancel keeps the form open.
    ''' </summary>
    Private Sub frmProcCoast_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            Dim result As MsgBoxResult = MsgBox("Do you want to save your changes before closing ? ", MsgBoxStyle.YesNoCancel)
            If result = MsgBoxResult.Yes Then
                ' On Yes with invalid settings the message is shown and the form stays open for
                ' correction.
                If ParametersCorrect() Then
                    If FormChanged() Then
                        CopyParametersTo(AppParamsInfoCopy)
                    End If
                Else
                    e.Cancel = True
                End If
            ElseIf result = MsgBoxResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Ends the sequential run: valid settings are saved if changed, then the main form's sequence
    ''' button is disabled and relabelled so the sequence cannot be started again.
    ''' </summary>
    Private Sub ButtonTerminate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonTerminate.Click
        If ParametersCorrect() Then
            If FormChanged() Then
                CopyParametersTo(AppParamsInfoCopy)
                DialogResult = DialogResult.OK
            Else
                DialogResult = DialogResult.OK
            End If
            frmMain.SeqButton.Enabled = False
            frmMain.SeqButton.Text = "Sequential Mode Completed"
            frmMain.Show()
        End If
    End Sub

    ''' <summary>
    ''' Opens the file picker in the folder of the current entry, or in the working directory when
    ''' the box is blank.
    ''' </summary>
    Private Sub BrowseDataPointFileButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseDataPointFileButton.Click
        Dim OpenEditFileDialog As New OpenFileDialog
        OpenEditFileDialog.Filter = "Data points file (*.dat)|*.dat|All (*.*)|*.*"
        ' Initialization of the current directory to the default in case (user choices) below fails 
        ' File initialized in the editbox (with a path and a filename)
        If Trim(DataPointFileBox.Text) = "" Then
            'No path and no filename for DataPointFileBox: dialog box is initialized to working directory
            OpenEditFileDialog.InitialDirectory = AppParamsInfoCopy.WorkingDirectory
        Else
            'Parse DataPointFileBox.text to extract its path (with or without filename)
            OpenEditFileDialog.InitialDirectory = IO.Path.GetDirectoryName(DataPointFileBox.Text)
        End If
        OpenEditFileDialog.Title = "Choose a " + AppName() + "  data points file"
        If OpenEditFileDialog.ShowDialog() = DialogResult.OK Then
            ' The box is overwritten only when the user confirms a file; cancelling keeps the
            ' previous text.
            DataPointFileBox.Text = OpenEditFileDialog.FileName
        End If
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Mirrors the data-point browse handler for the BLN file with a .bln filter.
    ''' </summary>
    Private Sub BrowseBLNFileButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseBLNFileButton.Click
        Dim OpenEditFileDialog As New OpenFileDialog
        OpenEditFileDialog.Filter = "BLN input file (*.bln)|*.bln|All (*.*)|*.*"
        ' Initialization of the current directory to the default in case (user choices) below fails 
        ' File initialized in the editbox (with a path and a filename)
        If Trim(BLNFileBox.Text) = "" Then
            'No path and no filename for BLNFileBox: dialog box is initialized to working directory
            OpenEditFileDialog.InitialDirectory = AppParamsInfoCopy.WorkingDirectory
        Else
            'Parse BLNFileBox.text to extract its path (with or without filename)
            OpenEditFileDialog.InitialDirectory = IO.Path.GetDirectoryName(BLNFileBox.Text)
        End If
        OpenEditFileDialog.Title = "Choose a " + AppName() + "  bln input file"
        If OpenEditFileDialog.ShowDialog() = DialogResult.OK Then
            BLNFileBox.Text = OpenEditFileDialog.FileName
        End If
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Keeps the Yes/No pair in step and enables the search-radius label and box only while
    ''' interpolation is on, matching ParametersCorrect, which checks the radius only in that case.
    ''' </summary>
    Private Sub InterpolationCarriedOutYesButton_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles InterpolationCarriedOutYesButton.CheckedChanged
        If InterpolationCarriedOutYesButton.Checked Then
            InterpolationCarriedOutNoButton.Checked = False
            Label15.Enabled = True
            SearchRadiusBox.Enabled = True
        Else
            InterpolationCarriedOutNoButton.Checked = True
            Label15.Enabled = False
            SearchRadiusBox.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' All five numeric boxes send each key press through the shared CheckIsKeyNumericDbl filter.
    ''' </summary>
    Private Sub DefaultOceanTerrainElevBox_keydown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles DefaultOceanTerrainElevBox.KeyDown
        CheckIsKeyNumericDbl(e)
    End Sub
    Private Sub DefaultMainTerrainElevBox_keydown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles DefaultMainLandTerrainElevationBox.KeyDown
        CheckIsKeyNumericDbl(e)
    End Sub
    Private Sub MinOceanTerrainElevBox_keydown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MinOceanTerrainElevationBox.KeyDown
        CheckIsKeyNumericDbl(e)
    End Sub
    Private Sub MinMainTerrainElevBox_keydown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MinMainLandTerrainElevationBox.KeyDown
        CheckIsKeyNumericDbl(e)
    End Sub
    Private Sub SearchRadiusBox_keydown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles SearchRadiusBox.KeyDown
        CheckIsKeyNumericDbl(e)
    End Sub
    ''' <summary>
    ''' In BLN mode the BLN file is read as input and the raw data-point file is not used, so its
    ''' box and browse button are disabled. Only the newly checked button acts, because both
    ''' handlers fire on each switch.
    ''' </summary>
    Private Sub BLNDataButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BLNDataButton.CheckedChanged
        If BLNDataButton.Checked = True Then
            DataPointFileBox.Enabled = False
            BrowseDataPointFileButton.Enabled = False
            Label3.Text = "Input BLN file name:"
        End If
    End Sub
    ''' <summary>
    ''' In raw mode the data-point file is the input and the BLN box names an output file, hence the
    ''' relabelled caption.
    ''' </summary>
    Private Sub RawDataButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RawDataButton.CheckedChanged
        If RawDataButton.Checked = True Then
            DataPointFileBox.Enabled = True
            BrowseDataPointFileButton.Enabled = True
            Label3.Text = "Output BLN file name:"
        End If
    End Sub

End Class
