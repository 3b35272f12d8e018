''' <summary>
''' Dialog page for the sounding-file settings. The caller constructs it, fills the controls with
''' GetParametersFrom, then shows it. Each way out checks the entries with ParametersCorrect, sets
''' ParamsEdited through FormChanged, and writes the controls back with CopyParametersTo only when
''' something differs. In sequential mode it is one step of a chain: Previous shows the stored
''' earlier form, and Next hides this page while a modal frmSoundingSub edits the same parameter
''' object. Otherwise OK and Cancel close it as an ordinary dialog.
''' </summary>
Public Class frmSoundingOptions

    Public NextFormCopy As frmSoundingSub
    Public PrevFormCopy As frmProcOptions
    ''' <summary>
    ''' Object the controls are compared against and written back into; the next page receives the
    ''' same reference.
    ''' </summary>
    Public AppParamsInfoCopy As AppParamsInfo

    Public Sub New(ByVal form As frmProcOptions, ByVal p As AppParamsInfo, ByVal SequentialMode As Boolean)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        If SequentialMode Then

            ButtonNext.Visible = True
            ButtonPrevious.Visible = True
            ' Stays Nothing outside sequential mode, where ButtonPrevious is not made visible
            ' here.
            PrevFormCopy = form

        Else

            ButtonCancel.Visible = True
            ButtonOK.Visible = True

        End If

        ' The controls are not loaded here; GetParametersFrom has to be called before the form is
        ' shown.
        AppParamsInfoCopy = p

    End Sub

    Public Sub GetParametersFrom(ByVal p As AppParamsInfo)

        SoundingFileBox.Text = p.SoundingFileName
        ' Format is kept as a list position, and ParametersCorrect treats position 0 as no format
        ' chosen.
        SoundingFileFormat.SelectedIndex = p.SoundingFileFormat
        TopPressureBox.Text = p.TopPressureLevel
        HeightYes.Checked = p.SkipLevelforMissingHeight
        TemperatureYes.Checked = p.SkipLevelforMissingTemperature
        WindDirectionYes.Checked = p.SkipLevelforMissingWindDir
        WindSpeedYes.Checked = p.SkipLevelforMissingWindSpeed
        ErrorChecker.Checked = p.ErrorCheckerEnabled(ErrorCheck.sounding_physics)

    End Sub

    ''' <summary>
    ''' True when any of the eight control values differs from the stored object, for example when
    ''' only the wind-speed checkbox was flipped. ParamsEdited is overwritten on every call, so a
    ''' later call with nothing changed resets it to False.
    ''' </summary>
    Private Function FormChanged() As Boolean

        ' Update the application parameters 
        If (AppParamsInfoCopy.SoundingFileName <> SoundingFileBox.Text) Or _
        (AppParamsInfoCopy.SoundingFileFormat <> SoundingFileFormat.SelectedIndex) Or _
        (AppParamsInfoCopy.TopPressureLevel <> TopPressureBox.Text) Or _
        (AppParamsInfoCopy.SkipLevelforMissingHeight <> HeightYes.Checked) Or _
        (AppParamsInfoCopy.SkipLevelforMissingTemperature <> TemperatureYes.Checked) Or _
        (AppParamsInfoCopy.SkipLevelforMissingWindDir <> WindDirectionYes.Checked) Or _
        (AppParamsInfoCopy.SkipLevelforMissingWindSpeed <> WindSpeedYes.Checked) Or _
        (AppParamsInfoCopy.ErrorCheckerEnabled(ErrorCheck.sounding_physics) <> ErrorChecker.Checked) Then

            AppParamsInfoCopy.ParamsEdited = True

        Else

            AppParamsInfoCopy.ParamsEdited = False

        End If

        Return AppParamsInfoCopy.ParamsEdited

    End Function

    Private Function ParametersCorrect() As Boolean

        ' With the error checker unchecked this returns True at once, so a missing file or unset
        ' format is accepted.
        If ErrorChecker.Checked Then

            ' The path is passed through GetLongPathName before the existence test.
            If Not IO.File.Exists(GetLongPathName(SoundingFileBox.Text, DirectoryPathLength.WindowsXP)) Then
                MessageBox.Show("Unable to find the sounding file " & SoundingFileBox.Text, AppName(), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            If SoundingFileFormat.SelectedIndex = 0 Then
                MessageBox.Show("Please select a format for the sounding file", AppName(), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

        End If

        Return True

    End Function

    Private Sub CopyParametersTo(ByVal p As AppParamsInfo)

        p.SoundingFileName = SoundingFileBox.Text
        p.SoundingFileFormat = SoundingFileFormat.SelectedIndex
        p.TopPressureLevel = TopPressureBox.Text
        p.SkipLevelforMissingHeight = HeightYes.Checked
        p.SkipLevelforMissingTemperature = TemperatureYes.Checked
        p.SkipLevelforMissingWindDir = WindDirectionYes.Checked
        p.SkipLevelforMissingWindSpeed = WindSpeedYes.Checked
        p.ErrorCheckerEnabled(ErrorCheck.sounding_physics) = ErrorChecker.Checked

    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click

        ' A failed check leaves DialogResult unset, so the form stays open. Both branches below
        ' return OK, and the caller can only tell them apart through ParamsEdited.
        If ParametersCorrect() Then

            ' Update the application parameters 
            If FormChanged() Then

                CopyParametersTo(AppParamsInfoCopy)
                ' Close the form, telling the calling code to refresh the form
                ' fields with the new variables
                DialogResult = Windows.Forms.DialogResult.OK

            Else

                ' Close the form, but do not tell the calling code to refresh the form
                ' fields since nothing has changed
                DialogResult = Windows.Forms.DialogResult.OK

            End If

        End If

    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click

        ' Close the form, telling the calling code to discard any change.
        DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub ButtonPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrevious.Click

        If ParametersCorrect() Then

            ' Update the application parameters 
            If FormChanged() Then

                CopyParametersTo(AppParamsInfoCopy)

            End If

            ' Close the form, but propose the previous one
            DialogResult = Windows.Forms.DialogResult.Cancel
            ' Shown non-modally after this dialog's result is set, so the earlier page comes back
            ' while this one closes.
            PrevFormCopy.Show()

        End If

    End Sub

    Private Sub ButtonNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNext.Click

        ' Starts True, so the next page opens whenever the checks pass, changed or not.
        Dim ChangeToBeSaved As Boolean = True

        If ParametersCorrect() Then

            ' Update the application parameters 
            If FormChanged() Then

                CopyParametersTo(AppParamsInfoCopy)
                ChangeToBeSaved = True

            End If

            If ChangeToBeSaved Then

                Hide()

                ' Passing Me and True puts the next page in sequential mode, so its Previous
                ' button can show this page again.
                NextFormCopy = New frmSoundingSub(Me, AppParamsInfoCopy, True)

                NextFormCopy.GetParametersFrom(AppParamsInfoCopy)
                ' Blocks until the next page closes. The page is then disposed, and this method
                ' does not show this form again.
                NextFormCopy.ShowDialog(Me)
                NextFormCopy.Dispose()

            End If

        End If

    End Sub

    Private Sub frmSoundingOptions_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim result As MsgBoxResult

        ' Only closes the user starts trigger the prompt; other close reasons pass through
        ' untouched.
        If e.CloseReason = CloseReason.UserClosing Then

            result = MsgBox("Do you want to save your changes before closing ? ", MsgBoxStyle.YesNoCancel)

            ' Answering No lets the form close without copying anything.
            If result = MsgBoxResult.Yes Then

                ' If the entries fail the check, nothing is copied and the form stays open for
                ' correction.
                If ParametersCorrect() Then

                    ' Update the application parameters 
                    If FormChanged() Then

                        CopyParametersTo(AppParamsInfoCopy)

                    End If

                Else

                    e.Cancel = True

                End If

            ElseIf result = MsgBoxResult.Cancel Then

                ' Answering Cancel keeps the form open with its entries intact.
                e.Cancel = True

            End If

        End If

    End Sub

    Private Sub BrowseSounding_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseSounding.Click

        Dim SoundingFileBrowser As New OpenFileDialog

        ' FilterIndex is 1-based, so the *.dat filter is preselected.
        SoundingFileBrowser.FilterIndex = 1
        ' Puts the process working directory back after the dialog closes.
        SoundingFileBrowser.RestoreDirectory = True
        SoundingFileBrowser.Filter = AppName() & " Sounding (*.dat)|*.dat|" & _
                                            "All (*.*)|*.*"

        SoundingFileBrowser.InitialDirectory = frmMain.GuessBrowsingFolder(SoundingFileBox.Text, AppParamsInfoCopy.ExecutableFile)
        SoundingFileBrowser.Title = "Choose a " & AppName() & " sounding file"

        ' The box keeps its old text unless a file is actually chosen.
        If SoundingFileBrowser.ShowDialog() = Windows.Forms.DialogResult.OK Then

            SoundingFileBox.Text = SoundingFileBrowser.FileName

        End If

    End Sub

    Private Sub TopPressureBox_keyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TopPressureBox.KeyDown

        ' KeyDown runs before the character reaches the box, so whatever CheckIsKeyNumericInt sets
        ' on the event arguments applies before the text changes.
        CheckIsKeyNumericInt(e)

    End Sub

End Class
