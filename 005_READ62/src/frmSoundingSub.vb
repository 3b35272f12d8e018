' A dialog that edits the alternative-sounding settings (file name and format, extrapolation
' choices, top pressure level, maximum height and an error-check flag) held in an AppParamsInfo
' object. The controls are filled by GetParametersFrom, which this class never calls itself, so a
' caller loads them before showing the form. Each closing path (OK, Previous, Terminate, or the
' window's close box answered with Yes) runs ParametersCorrect first, then FormChanged, and copies
' the controls back with CopyParametersTo only when something differs. In sequential mode the form
' keeps the previous options form so that Previous can show it again.
Option Strict On
Public Class frmSoundingSub
    ''' <summary>
    ''' Assigned only in sequential mode, so it stays Nothing when the OK/Cancel buttons are in use.
    ''' </summary>
    Public PrevFormCopy As frmSoundingOptions
    Public AppParamsInfoCopy As AppParamsInfo

    Public Sub New(ByVal form As frmSoundingOptions, ByVal AppParams As AppParamsInfo, ByVal SequentialMode As Boolean)
        InitializeComponent()

        ' Sequential mode swaps the OK/Cancel pair for Previous/Terminate; exactly one pair is
        ' visible in either mode.
        If SequentialMode Then
            ButtonPrevious.Visible = True
            ButtonTerminate.Visible = True
            ButtonOK.Visible = False
            ButtonCancel.Visible = False

            PrevFormCopy = form
        Else
            ButtonOK.Visible = True
            ButtonCancel.Visible = True
            ButtonPrevious.Visible = False
            ButtonTerminate.Visible = False
        End If

        AppParamsInfoCopy = AppParams
    End Sub
    ''' <summary>
    ''' Or, not OrElse, so every comparison is evaluated; any single difference makes the result
    ''' True. As a side effect the result is also stored in ParamsEdited, so the flag is reset to
    ''' False when nothing differs.
    ''' </summary>
    Private Function FormChanged() As Boolean
        If AppParamsInfoCopy.AltSoundingFileName <> AltSoundingFileBox.Text _
        Or AppParamsInfoCopy.AltSoundingFileFormat <> AltSoundingFileFormat.SelectedIndex _
        Or AppParamsInfoCopy.ExtrapolateDataTopPressureLevel <> ExtrapolateToTopPressureYes.Checked _
        Or AppParamsInfoCopy.ExtrapolateDataToSurface <> ExtrapolateToSurfaceYes.Checked _
        Or AppParamsInfoCopy.AltTopPressureLevel <> PressureLevelBox.Text _
        Or AppParamsInfoCopy.AltMaximumHeight <> HeightBox.Text _
        Or AppParamsInfoCopy.ErrorCheckerEnabled(2) <> ErrorChecker.Checked Then

            AppParamsInfoCopy.ParamsEdited = True
        Else
            AppParamsInfoCopy.ParamsEdited = False
        End If

        Return AppParamsInfoCopy.ParamsEdited
    End Function

    Private Function ParametersCorrect() As Boolean
        ' With the error checker off, any path is accepted without a check.
        If ErrorChecker.Checked Then
            ' A missing file is rejected only when the format index is not 0, so format 0 passes
            ' whatever the path holds.
            If Not IO.File.Exists(GetLongPathName(AltSoundingFileBox.Text, DirectoryPathLength.WindowsXP)) AndAlso AltSoundingFileFormat.SelectedIndex <> 0 Then
                MessageBox.Show("Unable to find the sounding file " & AltSoundingFileBox.Text, AppName(), _
                MessageBoxButtons.OK, MessageBoxIcon.Error)

                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Writes the same seven values, in the same order, that FormChanged compares and
    ''' GetParametersFrom reads; a new setting has to be added to all three.
    ''' </summary>
    Private Sub CopyParametersTo(ByVal p As AppParamsInfo)
        p.AltSoundingFileName = AltSoundingFileBox.Text
        p.AltSoundingFileFormat = AltSoundingFileFormat.SelectedIndex
        p.ExtrapolateDataTopPressureLevel = ExtrapolateToTopPressureYes.Checked
        p.ExtrapolateDataToSurface = ExtrapolateToSurfaceYes.Checked
        p.AltTopPressureLevel = PressureLevelBox.Text
        p.AltMaximumHeight = HeightBox.Text
        p.ErrorCheckerEnabled(2) = ErrorChecker.Checked
    End Sub

    Public Sub GetParametersFrom(ByVal p As AppParamsInfo)
        AltSoundingFileBox.Text = p.AltSoundingFileName
        AltSoundingFileFormat.SelectedIndex = p.AltSoundingFileFormat
        ExtrapolateToTopPressureYes.Checked = p.ExtrapolateDataTopPressureLevel
        ExtrapolateToSurfaceYes.Checked = p.ExtrapolateDataToSurface
        PressureLevelBox.Text = p.AltTopPressureLevel
        HeightBox.Text = p.AltMaximumHeight
        ErrorChecker.Checked = p.ErrorCheckerEnabled(2)
    End Sub


    ''' <summary>
    ''' If validation fails, DialogResult is not set, so the dialog stays open for correction.
    ''' </summary>
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        If ParametersCorrect() Then
            If FormChanged() Then
                CopyParametersTo(AppParamsInfoCopy)
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Else
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        ' No need to set Cancel here
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub


    ''' <summary>
    ''' The edits are copied before closing, but the result is Cancel; the previous form is then
    ''' shown again.
    ''' </summary>
    Private Sub ButtonPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrevious.Click
        If ParametersCorrect() Then
            If FormChanged() Then
                CopyParametersTo(AppParamsInfoCopy)
            End If
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            PrevFormCopy.Show()
        End If
    End Sub

    ''' <summary>
    ''' Behaves like OK, and both branches give the same result.
    ''' </summary>
    Private Sub ButtonTerminate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTerminate.Click
        If ParametersCorrect() Then
            If FormChanged() Then
                CopyParametersTo(AppParamsInfoCopy)
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Else
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub


    Private Sub frmSoundingSub_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Only closes started by the user are asked about; other close reasons pass through
        ' untouched.
        If e.CloseReason = CloseReason.UserClosing Then
            ' OkCancel is 1 and YesNoCancel is 3, so the bitwise Or gives 3 and the box shows Yes,
            ' No and Cancel.
            Dim response As MsgBoxResult = MsgBox("Do you want to save your changes before closing ? ", _
                                    MsgBoxStyle.OkCancel Or MsgBoxStyle.YesNoCancel)
            If response = MsgBoxResult.Yes Then     ' Save changes
                ' If the check fails here, nothing is copied and the close is cancelled.
                If ParametersCorrect() Then
                    If FormChanged() Then
                        CopyParametersTo(AppParamsInfoCopy)
                    End If
                Else
                    e.Cancel = True
                End If
            ElseIf response = MsgBoxResult.Cancel Then  ' Do not unload
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub BrowseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BrowseButton.Click
        Dim FileName As New OpenFileDialog()
        ' FilterIndex is 1-based, so 1 selects the sounding (*.dat) filter rather than All.
        FileName.FilterIndex = 1
        FileName.RestoreDirectory = True
        FileName.Filter = AppName() + " Sounding (*.dat)|*.dat|All (*.*)|*.*"
        ' The starting folder comes from the current path text and the executable path in the
        ' parameters.
        FileName.InitialDirectory = My.Forms.frmMain.GuessBrowsingFolder(AltSoundingFileBox.Text, AppParamsInfoCopy.ExecutableFile)
        FileName.Title = "Choose a " & AppName() & " sounding file"

        If FileName.ShowDialog() = Windows.Forms.DialogResult.OK Then
            AltSoundingFileBox.Text = FileName.FileName
        End If
    End Sub
    Private Sub PressureLevelBox_keyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PressureLevelBox.KeyDown
        ' The same key check is applied to both numeric boxes, here and in HeightBox_keyDown.
        CheckIsKeyNumericInt(e)
    End Sub

    Private Sub HeightBox_keyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles HeightBox.KeyDown
        CheckIsKeyNumericInt(e)
    End Sub
End Class
