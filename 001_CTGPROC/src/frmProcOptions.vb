Imports System.IO

''' <summary>
''' Options step that runs either as a standalone dialog (OK/Cancel) or as a wizard step
''' (Previous/Next/Done); edits are written into AppParamsInfoCopy only after the checks pass.
''' </summary>
Public Class frmProcOptions

    ' Handle for previous and next 
    Public NextFormCopy As Form
    Public PrevFormCopy As frmInputDataFiles
    Public AppParamsInfoCopy As AppParamsInfo

    ' Constructor
    Public Sub New(ByVal form As frmInputDataFiles, ByVal p As AppParamsInfo, ByVal SequentialMode As Boolean)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' MAKE SURE YOU ADD ANY INITIALIZATION AFTER THE InitializeComponent() call.
        If SequentialMode Then
            ButtonPrevious.Visible = True
            ' Next and Done share one spot, as do OK and Previous, so the constructor must show
            ' only one of each pair. Next appears only when coastline processing follows.
            If p.CoastLineProcessed = True Then
                ButtonNext.Visible = True
            Else
                ButtonTerminate.Visible = True
            End If
            ' Only the wizard uses PrevFormCopy; Previous stays hidden in standalone mode.
            PrevFormCopy = form
        Else
            ButtonOK.Visible = True
            ButtonCancel.Visible = True
        End If
        AppParamsInfoCopy = p
    End Sub

    ' Procedure to copy the parameters to <p> when open the form
    Public Sub GetParametersFrom(ByVal p As AppParamsInfo)

        ' Add code to put structure values into form boxes

        ' Yesbutton=checked if a previous continuation file is used, Noutton=checked if not
        YesButton.Checked = p.PrevDatFileUsed
        ' Both buttons are set because clearing Yes alone would leave neither option checked.
        NoButton.Checked = Not p.PrevDatFileUsed

        ' Name of the previous continuationfile
        PrevContFileBox.Text = p.PrevDatFile

        ' used to filter the USGS data, if "2" is entered then only even pixels are selected
        USGS_CTGBox.Text = p.USGS_CTGValue
        USGS_GlobalBox.Text = p.USGS_GlobalValue

        ' create plot files of the utm coordinates before and after the application of the mesh demsity
        CreateCoordsPlotFileYes.Checked = p.CreateCoordsPlotFile
        CreateCoordsPlotFileNo.Checked = Not p.CreateCoordsPlotFile

        ' required percentage of data available for each month, used in temporal profiles
        DataPercentageThresholdBox.Text = p.DataPercentageThreshold

        ' resolve landuse and met snow grids for each day ? ("yes" calls snowresolver subroutine) 
        SnowGridYesButton.Checked = p.SnowGridProcessed

    End Sub

    ' Function that returns true if parameters have been changed
    ' Shortcut:to make edited variable happens only once
    Private Function FormChanged() As Boolean
        Dim Changed As Boolean = False
        ' Add code to check backup values
        If AppParamsInfoCopy.PrevDatFileUsed <> YesButton.Checked Or
           AppParamsInfoCopy.PrevDatFile <> PrevContFileBox.Text Or
           AppParamsInfoCopy.USGS_CTGValue <> USGS_CTGBox.Text Or
           AppParamsInfoCopy.USGS_GlobalValue <> USGS_GlobalBox.Text Or
           AppParamsInfoCopy.CreateCoordsPlotFile <> CreateCoordsPlotFileYes.Checked Or
           AppParamsInfoCopy.SnowGridProcessed <> SnowGridYesButton.Checked Or
           AppParamsInfoCopy.DataPercentageThreshold <> DataPercentageThresholdBox.Text Then
            Changed = True
        End If
        If Changed Then
            ' Side effect: any difference sets ParamsEdited, and nothing here ever clears it.
            AppParamsInfoCopy.ParamsEdited = True
        End If
        Return Changed
    End Function

    ' Function that checks if parameters are correct
    Private Function ParametersCorrect() As Boolean
        ' Continute only if the error checking is enabled
        If Not ErrorCheckerEnabled.Checked Then
            ' With the checker off, any text is accepted, including a non-numeric threshold.
            Return True
        End If
        ' Check if previous rep file exist when used
        If YesButton.Checked Then
            ' The file is rejected only if it is found neither as typed, nor by its long path
            ' name, nor relative to the parameters' paths.
            If Not File.Exists(PrevContFileBox.Text) _
                And Not File.Exists(Utils.GetLongPathName(PrevContFileBox.Text, Utils.DirectoryPathLength.WindowsXP)) _
                And Not AppParamsInfoCopy.IsFileWithRelPathExist(PrevContFileBox.Text, "") Then
                MessageBox.Show("Cannot find land use file " & PrevContFileBox.Text & " make sure it is in the correct folder ", Utils.AppName, MessageBoxButtons.OK)
                Return False
            End If
        End If
        ' Check the percentage threshold value
        If Not IsNumeric(DataPercentageThresholdBox.Text) Then
            MessageBox.Show("Threshold value is not numerical", Utils.AppName, MessageBoxButtons.OK)
            Return False
        End If
        Return True
    End Function

    ' Procedure to copy the parameters from this form to <p>
    Private Sub CopyParametersTo(ByVal p As AppParamsInfo)

        ' Add code to copy backup values
        p.PrevDatFileUsed = YesButton.Checked
        p.PrevDatFile = PrevContFileBox.Text
        p.USGS_CTGValue = USGS_CTGBox.Text
        p.USGS_GlobalValue = USGS_GlobalBox.Text
        p.CreateCoordsPlotFile = CreateCoordsPlotFileYes.Checked
        p.DataPercentageThreshold = DataPercentageThresholdBox.Text
        p.SnowGridProcessed = SnowGridYesButton.Checked
    End Sub

    ' Button events

    Private Sub ButtonOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonOK.Click
        If Not ParametersCorrect() Then
            Exit Sub
        End If
        If FormChanged() Then
            CopyParametersTo(AppParamsInfoCopy)
            ' OK always closes with OK; values are copied only when something differs.
            DialogResult = DialogResult.OK
        Else
            DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub ButtonPrevious_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonPrevious.Click
        If ParametersCorrect() Then
            If FormChanged() Then
                CopyParametersTo(AppParamsInfoCopy)
                ' Changes are copied before going back, so the previous step keeps them.
                DialogResult = DialogResult.Cancel
                PrevFormCopy.Show()
            Else
                DialogResult = DialogResult.Cancel
                PrevFormCopy.Show()
            End If
        End If
    End Sub

    Private Sub ButtonNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonNext.Click
        ' Starts True, so Next proceeds even when nothing changed.
        Dim FormSaved As Boolean = True
        If ParametersCorrect() Then
            If FormChanged() Then
                CopyParametersTo(AppParamsInfoCopy)
                FormSaved = True
            End If
            If FormSaved Then
                ' This form stays hidden as the owner of the next step and resumes here once that
                ' step closes.
                Me.Hide()
                ' Next is shown only when CoastLineProcessed was True at construction, so this
                ' branch is what sets NextFormCopy before it is shown.
                If AppParamsInfoCopy.CoastLineProcessed = True Then
                    NextFormCopy = New frmProcCoast(Me, AppParamsInfoCopy, True)
                    CType(NextFormCopy, frmProcCoast).GetParametersFrom(AppParamsInfoCopy)
                End If
                NextFormCopy.ShowDialog(Me)
                NextFormCopy.Dispose()
            End If
        End If
    End Sub

    ' Dialog closing and exit options
    Private Sub frmProcOptions_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Make sure that the closing form reason is because the user is closing the form
        Dim Msg As MsgBoxResult
        If e.CloseReason = CloseReason.UserClosing Then
            ' Ask the user to save data here
            Msg = MsgBox("Do you want to save your changes before closing ? ", MsgBoxStyle.YesNoCancel)
            If Msg = MsgBoxResult.Yes Then
                ' If the checks fail, the message is shown and the form stays open. No closes
                ' without copying.
                If ParametersCorrect() Then
                    If FormChanged() Then
                        CopyParametersTo(AppParamsInfoCopy)
                    End If
                Else
                    e.Cancel = True
                End If
            ElseIf Msg = MsgBoxResult.Cancel Then
                ' Cancel keeps the form open.
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub ButtonTerminate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonTerminate.Click
        If Not ParametersCorrect() Then
            Exit Sub
        End If
        If FormChanged() Then
            CopyParametersTo(AppParamsInfoCopy)
            DialogResult = DialogResult.OK
        Else
            DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub DataPercentageThresholdBox_keydown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles DataPercentageThresholdBox.KeyDown
        ' The threshold may be fractional; the mesh density boxes take integer keys only.
        Utils.CheckIsKeyNumericDbl(e) ' Double
    End Sub

    Private Sub YesButton_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles YesButton.CheckedChanged
        If YesButton.Checked Then
            ' The file box and Browse are usable only when continuing, matching the file check,
            ' which also runs only for Yes.
            PrevContFileBox.Enabled = True
            BrowsePrevTerFile.Enabled = True
        Else
            PrevContFileBox.Enabled = False
            BrowsePrevTerFile.Enabled = False
        End If
    End Sub

    Private Sub BrowsePrevTerFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BrowsePrevTerFile.Click
        Dim Df As New OpenFileDialog
        Df.Filter = "Land use continuation file (*.dat)|*.dat|All (*.*)|*.*"
        ' An empty box opens the dialog in the working directory; otherwise it opens in the folder
        ' of the typed path.
        If Trim(PrevContFileBox.Text) = "" Then
            Df.InitialDirectory = AppParamsInfoCopy.WorkingDirectory
        Else
            Df.InitialDirectory = Path.GetDirectoryName(PrevContFileBox.Text)
        End If
        Df.Title = "Choose a " & Utils.AppName & "  land use continuation file"
        If Df.ShowDialog() = DialogResult.OK Then
            PrevContFileBox.Text = Df.FileName
        End If
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub USGS_CTGBox_keydown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles USGS_CTGBox.KeyDown
        Utils.CheckIsKeyNumericInt(e)
    End Sub

    Private Sub USGS_GlobalBox_keydown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles USGS_GlobalBox.KeyDown
        Utils.CheckIsKeyNumericInt(e)
    End Sub

End Class
