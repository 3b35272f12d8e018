' Edits the coastline-processing settings kept in an AppParamsInfo object: raw point data or a BLN
' file as input, the file names, and whether land-use or empty cells become a marine value.
' GetParametersFrom fills the controls from an object. On OK, Terminate, Previous or a confirmed
' close, ParametersCorrect validates the controls, FormChanged compares them with the stored
' object and flags ParamsEdited, and CopyParametersTo writes them back. The constructor's
' SequentialMode picks Previous/Terminate buttons, with a previous form to reopen, or OK/Cancel
' buttons.
Imports System.IO

Public Class frmProcCoast

#Region "Global Parameters"

    ''' <summary>
    ''' Assigned only in sequential mode and used only by the Previous button, which is made visible
    ''' in that mode.
    ''' </summary>
    Public PrevFormCopy As Form
    Public AppParamsInfoCopy As AppParamsInfo

#End Region

#Region "Constructor Methods"

    ''' <summary>
    ''' Makes one pair of navigation buttons visible, so the same form serves as a wizard step or as
    ''' a standalone dialog.
    ''' </summary>
    Public Sub New(ByVal f As Form, ByVal p As AppParamsInfo, ByVal SequentialMode As Boolean)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        If SequentialMode Then
            ButtonPrevious.Visible = True
            ButtonTerminate.Visible = True
            PrevFormCopy = f
        Else
            ButtonOK.Visible = True
            ButtonCancel.Visible = True
        End If
        AppParamsInfoCopy = p
    End Sub

#End Region

#Region "Utility Functions"

    Private Function FormChanged() As Boolean

        ' Set if any one of the six compared settings differs from its control; these are the same
        ' six that CopyParametersTo writes.
        Dim ParamsEdited As Boolean
        ParamsEdited = False
        If AppParamsInfoCopy.RawCoastDataUsed <> RawDataButton.Checked Or _
           AppParamsInfoCopy.DataPointFileName <> DataPointFileBox.Text Or _
           AppParamsInfoCopy.BLNFileName <> BLNFileBox.Text Or _
            AppParamsInfoCopy.LandUseTypeReplacedByMarine <> ReplaceLandUseYes.Checked Or _
          AppParamsInfoCopy.EmptyValueReplacedByMarine <> FillMarineCellsYes.Checked Or _
          AppParamsInfoCopy.MarineLandUseType <> MarineLandUseValueBox.Text Then

            ParamsEdited = True
        End If

        ' The shared flag is only ever raised here, never cleared, so an edit recorded on an
        ' earlier visit stays recorded.
        If ParamsEdited Then
            AppParamsInfoCopy.ParamsEdited = True
        End If

        FormChanged = ParamsEdited
    End Function

    Private Function ParametersCorrect() As Boolean

        ' With the checker box cleared every input is accepted unchecked, including missing files.
        If Not ErrorCheckerEnabled.Checked Then
            Return True
        End If

        If ReplaceLandUseYes.Checked Then
            If IsNumeric(MarineLandUseValueBox.Text) Then
                ' The text is converted implicitly for the comparison after IsNumeric has passed;
                ' for example "0" or "-2" is rejected and "12" accepted.
                If MarineLandUseValueBox.Text <= 0 Then
                    MessageBox.Show("Search radius must be positive", AppName, MessageBoxButtons.OK)
                    Return False
                End If
            Else
                MessageBox.Show("Search radius is not numerical", AppName, MessageBoxButtons.OK)
                Return False
            End If
        End If

        ' Only the file for the chosen mode is checked. It counts as found if any of three lookups
        ' succeeds: the path as typed, the relative-path test, or the path joined to the working
        ' directory. And does not short-circuit, so all three lookups run.
        If RawDataButton.Checked Then
            If (File.Exists(DataPointFileBox.Text) = False) And _
            (AppParamsInfoCopy.IsFileWithRelPathExist(DataPointFileBox.Text, "") = False) And _
                  (File.Exists(GetLongPathName(AppParamsInfoCopy.WorkingDirectory & "\" & DataPointFileBox.Text, Utils.DirectoryPathLength.WindowsXP)) = False) Then

                MessageBox.Show("Unable to find raw coatline data file", AppName, MessageBoxButtons.OK)
                Return False
            End If
            Return True
        Else
            ' In BLN mode the data-point box is ignored entirely.
            If (File.Exists(BLNFileBox.Text) = False) And _
          (AppParamsInfoCopy.IsFileWithRelPathExist(BLNFileBox.Text, "") = False) And _
               (File.Exists(GetLongPathName(AppParamsInfoCopy.WorkingDirectory & "\" & BLNFileBox.Text, Utils.DirectoryPathLength.WindowsXP)) = False) Then
                MessageBox.Show("Unable to find bln coatline data file", AppName, MessageBoxButtons.OK)
                Return False
            End If
            Return True
        End If
    End Function

    ''' <summary>
    ''' Mirrors FormChanged and GetParametersFrom field for field; a new setting must be added to
    ''' all three.
    ''' </summary>
    Private Sub CopyParametersTo(ByVal p As AppParamsInfo)

        p.RawCoastDataUsed = RawDataButton.Checked
        p.DataPointFileName = DataPointFileBox.Text
        p.BLNFileName = BLNFileBox.Text
        p.LandUseTypeReplacedByMarine = ReplaceLandUseYes.Checked
        p.EmptyValueReplacedByMarine = FillMarineCellsYes.Checked
        p.MarineLandUseType = MarineLandUseValueBox.Text
    End Sub

    Public Sub GetParametersFrom(ByVal p As AppParamsInfo)

        If p.RawCoastDataUsed Then
            RawDataButton.Checked = True
        Else
            RawDataButton.Checked = False
        End If
        ' Kept as the exact complement so one of the two mode handlers below enables or disables
        ' the data-point controls and sets the label.
        BLNDataButton.Checked = Not RawDataButton.Checked
        DataPointFileBox.Text = p.DataPointFileName
        BLNFileBox.Text = p.BLNFileName
        If p.LandUseTypeReplacedByMarine Then
            ReplaceLandUseYes.Checked = True
        Else
            ReplaceLandUseYes.Checked = False
        End If

        If p.EmptyValueReplacedByMarine Then
            FillMarineCellsYes.Checked = True
        Else
            FillMarineCellsYes.Checked = False
        End If

        MarineLandUseValueBox.Text = p.MarineLandUseType
    End Sub

#End Region

#Region "Button Click"

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ButtonOK.Click
        ' On failed validation no DialogResult is set and the form stays open. Copying happens
        ' only when something differs, but the result is OK either way.
        If ParametersCorrect() Then
            If FormChanged() Then
                CopyParametersTo(AppParamsInfoCopy)
                DialogResult = Windows.Forms.DialogResult.OK
            Else
                DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ButtonCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub ButtonPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ButtonPrevious.Click

        ' Same validate-and-copy path as OK, but it returns Cancel and reopens the stored previous
        ' form.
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

    Private Sub frmProcCoast_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
    Handles Me.FormClosing

        ' Only user-initiated closes ask to save. Answering No closes without copying. Answering
        ' Yes with invalid input shows the error, copies nothing and keeps the form open.
        If e.CloseReason = CloseReason.UserClosing Then
            Dim z As MsgBoxResult = MsgBox("Do you want to save your changes before closing ? ", MsgBoxStyle.YesNoCancel)
            If z = MsgBoxResult.Yes Then
                If ParametersCorrect() Then
                    ' A valid Yes copies only when something differs; the close then goes ahead.
                    If FormChanged() Then
                        CopyParametersTo(AppParamsInfoCopy)
                    End If
                Else
                    e.Cancel = True
                End If
            ElseIf z = MsgBoxResult.Cancel Then
                ' Cancel on the prompt aborts the close and keeps the form as it is.
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub ButtonTerminate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ButtonTerminate.Click
        ' Behaves exactly like OK in the sequential layout.
        If ParametersCorrect() Then
            If FormChanged() Then
                CopyParametersTo(AppParamsInfoCopy)
                DialogResult = Windows.Forms.DialogResult.OK
            Else
                DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub


    Private Sub BrowseDataPointFileButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles BrowseDataPointFileButton.Click

        Dim dlg As New OpenFileDialog
        dlg.Filter = "Data points file (*.dat)|*.dat|All (*.*)|*.*"

        ' A blank box starts browsing in the working directory; otherwise it starts in the folder
        ' of the path already typed.
        If Trim(Me.DataPointFileBox.Text) = "" Then
            dlg.InitialDirectory = AppParamsInfoCopy.WorkingDirectory
        Else
            dlg.InitialDirectory = Path.GetDirectoryName(Me.DataPointFileBox.Text)
        End If
        dlg.Title = "Choose a " & AppName & "  data points file"
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.DataPointFileBox.Text = dlg.FileName
        End If
        ' Resets the cursor after the dialog returns.
        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub BrowseBLNFileButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles BrowseBLNFileButton.Click

        Dim dlg As New OpenFileDialog
        dlg.Filter = "BLN input file (*.bln)|*.bln|All (*.*)|*.*"

        If Trim(Me.BLNFileBox.Text) = "" Then
            dlg.InitialDirectory = AppParamsInfoCopy.WorkingDirectory
        Else
            dlg.InitialDirectory = Path.GetDirectoryName(Me.BLNFileBox.Text)
        End If
        dlg.Title = "Choose a " & AppName & "  bln input file"
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.BLNFileBox.Text = dlg.FileName
        End If
        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

#End Region

#Region "Text Box Validation Box"

    Private Sub MarineLandUseValueBox_keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
            Handles MarineLandUseValueBox.KeyDown

        ' Every key press in the marine value box goes through the shared integer key check.
        CheckIsKeyNumericInt(e)
    End Sub

#End Region

#Region "Buttons check"

    ''' <summary>
    ''' Acts only when this mode becomes checked; the raw handler covers the other direction. The
    ''' BLN box stays enabled in both modes: here it names the input file, while in raw mode the
    ''' label calls it the output file.
    ''' </summary>
    Private Sub BLNDataButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BLNDataButton.CheckedChanged

        If BLNDataButton.Checked Then
            DataPointFileBox.Enabled = False
            BrowseDataPointFileButton.Enabled = False
            Label3.Text = "Input BLN file name:"
        End If
    End Sub

    Private Sub RawDataButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RawDataButton.CheckedChanged

        If RawDataButton.Checked Then
            DataPointFileBox.Enabled = True
            BrowseDataPointFileButton.Enabled = True
            Label3.Text = "Output BLN file name:"
        End If
    End Sub


#End Region


End Class
