''' <summary>
''' A settings step for a processing run: it edits the I/J cell values, an optional terrain file, an
''' optional refined land use file and a required land use file held in one shared AppParamsInfo
''' object. GetParametersFrom must be called after construction to load the controls. Every exit
''' path runs ParametersCorrect first, then FormChanged, and copies the controls back with
''' CopyParametersTo only when something differs. In sequential mode Previous re-shows the earlier
''' form and Next hides this one and opens frmLandUseOptions on the same AppParamsInfo object, so
''' edits carry along the whole chain.
''' </summary>
Public Class frmProcOptions


    ''' <summary>
    ''' Typed as Form and cast to frmLandUseOptions when loaded; rebuilt and disposed on each Next
    ''' click.
    ''' </summary>
    Public NextFormCopy As Form
    ''' <summary>
    ''' Only set in sequential mode; otherwise it stays Nothing and ButtonPrevious_Click would have
    ''' no form to show.
    ''' </summary>
    Public PrevFormCopy As frmGridSettings
    Public AppParamsInfoCopy As AppParamsInfo

    ''' <summary>
    ''' SequentialMode picks which button pair is made visible, Previous/Next or OK/Cancel; the
    ''' other pair keeps its designer visibility.
    ''' </summary>
    Public Sub New(ByVal form As frmGridSettings, ByVal p As AppParamsInfo, ByVal SequentialMode As Boolean)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        If SequentialMode Then
            Me.ButtonPrevious.Visible = True
            Me.ButtonNext.Visible = True
            PrevFormCopy = form
        Else
            Me.ButtonOK.Visible = True
            Me.ButtonCancel.Visible = True
        End If

        ' Kept as a reference rather than cloned, so CopyParametersTo writes straight into the
        ' caller's object.
        AppParamsInfoCopy = p


    End Sub

    ''' <summary>
    ''' Setting both Yes and No radio buttons keeps the pair consistent, and the Checked changes
    ''' fire the CheckedChanged handlers that enable or disable the matching file box and browse
    ''' button.
    ''' </summary>
    Public Sub GetParametersFrom(ByVal p As AppParamsInfo)
        Me.ICellBox.Text = p.ICellQA
        Me.JCellBox.Text = p.JCellQA
        Me.YesTerrButton.Checked = p.TerrFileUsed
        Me.NoTerrButton.Checked = Not p.TerrFileUsed
        Me.TerrFileBox.Text = p.TerrFile
        Me.YesLu2Button.Checked = p.Lu2FileUsed
        Me.NoLu2Button.Checked = Not p.Lu2FileUsed
        Me.Lu2FileBox.Text = p.Lu2File
        Me.LuFileBox.Text = p.LuFile
    End Sub

    ''' <summary>
    ''' Compares each control with the stored value and returns True if any one differs; as a side
    ''' effect it marks ParamsEdited on the shared object, even before the values are copied.
    ''' </summary>
    Private Function FormChanged() As Boolean

        Dim IsChanged As Boolean

        IsChanged = False

        If (AppParamsInfoCopy.TerrFile <> TerrFileBox.Text) Or _
        (AppParamsInfoCopy.ICellQA <> ICellBox.Text) Or _
        (AppParamsInfoCopy.JCellQA <> JCellBox.Text) Or _
        (AppParamsInfoCopy.TerrFileUsed <> YesTerrButton.Checked) Or _
        (AppParamsInfoCopy.Lu2FileUsed <> YesLu2Button.Checked) Or _
        (AppParamsInfoCopy.LuFile <> LuFileBox.Text) Or _
        (AppParamsInfoCopy.Lu2File <> Lu2FileBox.Text) Then
            IsChanged = True
        End If

        If IsChanged Then AppParamsInfoCopy.ParamsEdited = True

        Return IsChanged

    End Function

    ''' <summary>
    ''' Returns True at once when error checking is switched off. Otherwise it stops at the first
    ''' missing file, shows a message and returns False. A path counts as found if any of three
    ''' tests succeeds: the text as typed, its long path name, or the relative path lookup on
    ''' AppParamsInfoCopy.
    ''' </summary>
    Private Function ParametersCorrect() As Boolean
        If Not Me.ErrorCheckerEnabled.Checked Then Return True
        ' The terrain file is checked only when its Yes button is selected, so a stale path is
        ' ignored while the file is unused.
        If YesTerrButton.Checked Then
            If (Not IO.File.Exists(TerrFileBox.Text)) And _
            (Not IO.File.Exists(Utils.GetLongPathName(TerrFileBox.Text, Utils.DirectoryPathLength.WindowsXP))) And _
            (Not AppParamsInfoCopy.IsFileWithRelPathExist(TerrFileBox.Text, "")) Then
                MessageBox.Show("Cannot find terrain file " & TerrFileBox.Text & _
                " make sure it is in the correct folder ", Utils.AppName, MessageBoxButtons.OK)
                Return False
            End If
        End If
        If YesLu2Button.Checked Then
            If (Not IO.File.Exists(Lu2FileBox.Text)) And _
            (Not IO.File.Exists(Utils.GetLongPathName(Lu2FileBox.Text, Utils.DirectoryPathLength.WindowsXP))) And _
            (Not AppParamsInfoCopy.IsFileWithRelPathExist(Lu2FileBox.Text, "")) Then
                MessageBox.Show("Cannot find land use file " & Lu2FileBox.Text & _
                " make sure it is in the correct folder ", Utils.AppName, MessageBoxButtons.OK)
                Return False
            End If
        End If
        ' The main land use file has no Yes/No choice and is always checked.
        If (Not IO.File.Exists(LuFileBox.Text)) And _
        (Not IO.File.Exists(Utils.GetLongPathName(LuFileBox.Text, Utils.DirectoryPathLength.WindowsXP))) And _
        (Not AppParamsInfoCopy.IsFileWithRelPathExist(LuFileBox.Text, "")) Then
            MessageBox.Show("Cannot find land use file " & LuFileBox.Text & _
            " make sure it is in the correct folder ", Utils.AppName, MessageBoxButtons.OK)
            Return False
        End If
        Return True
    End Function


    ''' <summary>
    ''' Writes every edited field, including paths whose Yes button is off, so a disabled box still
    ''' keeps its text.
    ''' </summary>
    Private Sub CopyParametersTo(ByVal p As AppParamsInfo)
        p.ICellQA = ICellBox.Text
        p.JCellQA = JCellBox.Text
        p.TerrFileUsed = YesTerrButton.Checked
        p.TerrFile = TerrFileBox.Text
        p.Lu2FileUsed = YesLu2Button.Checked
        p.Lu2File = Lu2FileBox.Text
        p.LuFile = LuFileBox.Text
    End Sub

    ''' <summary>
    ''' When validation fails, DialogResult is left unchanged and the form stays open so the user
    ''' can correct the path.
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
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Edits are saved before going back, and the earlier form is shown again so the user can step
    ''' backwards through the chain.
    ''' </summary>
    Private Sub ButtonPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrevious.Click
        If ParametersCorrect() Then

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

    ''' <summary>
    ''' OKForArea starts True and nothing sets it False, so Next proceeds whenever the parameters
    ''' pass validation.
    ''' </summary>
    Private Sub ButtonNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNext.Click

        Dim OKForArea As Boolean

        OKForArea = True

        If ParametersCorrect() Then
            If FormChanged() Then
                CopyParametersTo(AppParamsInfoCopy)
                OKForArea = True
            End If

            If OKForArea Then
                ' Hidden rather than closed, so the next form can call Show on it through the
                ' reference passed in as its previous form.
                Me.Hide()

                ' The same AppParamsInfoCopy object is passed on, so values saved here are what
                ' the next form loads and edits.
                NextFormCopy = New frmLandUseOptions(Me, AppParamsInfoCopy, True)
                CType(NextFormCopy, frmLandUseOptions).GetParametersFrom(AppParamsInfoCopy)

                ' Modal with this form as owner; control returns here only after the next form
                ' closes, and then it is disposed.
                NextFormCopy.ShowDialog(Me)
                NextFormCopy.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only user-initiated closes ask about saving. Yes validates first and cancels the close if a
    ''' file is missing, No closes without copying, and Cancel keeps the form open.
    ''' </summary>
    Private Sub frmProcOptions_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        If e.CloseReason = CloseReason.UserClosing Then
            Dim Response As MsgBoxResult

            Response = MsgBox("Do you want to save your changes before closing ? ", _
                              MsgBoxStyle.YesNoCancel)

            If Response = MsgBoxResult.Yes Then
                If ParametersCorrect() Then
                    If FormChanged() Then CopyParametersTo(AppParamsInfoCopy)
                Else
                    e.Cancel = True
                End If
            ElseIf Response = MsgBoxResult.Cancel Then
                e.Cancel = True
                Exit Sub
            End If
        End If

    End Sub

    ''' <summary>
    ''' Behaves like OK: it validates, copies any changes and sets the OK result.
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

    Private Sub DataPercentageThresholdBox_keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Utils.CheckIsKeyNumericDbl(e)
    End Sub

    ''' <summary>
    ''' Keeps the terrain path box and its browse button usable only while a terrain file is in use.
    ''' </summary>
    Private Sub YesTerrButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YesTerrButton.CheckedChanged
        If YesTerrButton.Checked Then
            TerrFileBox.Enabled = True
            BrowseTerFile.Enabled = True
        Else
            TerrFileBox.Enabled = False
            BrowseTerFile.Enabled = False
        End If
    End Sub

    Private Sub YesLu2Button_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YesLu2Button.CheckedChanged
        If YesLu2Button.Checked Then
            Lu2FileBox.Enabled = True
            Lu2FileBrowse.Enabled = True
        Else
            Lu2FileBox.Enabled = False
            Lu2FileBrowse.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' The dialog starts in the working directory when the box is empty or the file cannot be
    ''' found. If the file exists, it opens in that file's folder: for example, C:\data\terr.dat
    ''' opens in C:\data.
    ''' </summary>
    Private Sub BrowseTerFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseTerFile.Click

        Dim MyDialog As OpenFileDialog

        MyDialog = New OpenFileDialog()

        MyDialog.Filter = "Terrain file (*.dat)|*.dat|All (*.*)|*.*"

        If Trim(TerrFileBox.Text) = "" Then
            MyDialog.InitialDirectory = AppParamsInfoCopy.WorkingDirectory
        ElseIf IO.File.Exists(Utils.GetLongPathName(TerrFileBox.Text, Utils.DirectoryPathLength.WindowsXP)) Then
            ' The folder is taken from the text as typed, while the existence test used its long
            ' path form.
            MyDialog.InitialDirectory = System.IO.Path.GetDirectoryName(TerrFileBox.Text)
        Else
            MyDialog.InitialDirectory = AppParamsInfoCopy.WorkingDirectory
        End If

        MyDialog.Title = "Choose a " & Utils.AppName & "  terrain file"
        If MyDialog.ShowDialog() = DialogResult.OK Then
            ' Only a confirmed choice replaces the box text; cancelling leaves the old path in
            ' place.
            TerrFileBox.Text = MyDialog.FileName
        End If
        Cursor.Current = Cursors.Default
    End Sub


    ''' <summary>
    ''' Each key press in the cell boxes is passed to the integer key check in Utils.
    ''' </summary>
    Private Sub ICellBox_keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ICellBox.KeyDown
        Utils.CheckIsKeyNumericInt(e)
    End Sub

    Private Sub JCellBox_keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles JCellBox.KeyDown
        Utils.CheckIsKeyNumericInt(e)
    End Sub

    ''' <summary>
    ''' Uses the same starting-folder rules as the terrain browse, applied to the refined land use
    ''' box.
    ''' </summary>
    Private Sub Lu2FileBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lu2FileBrowse.Click

        Dim MyDialog As OpenFileDialog

        MyDialog = New OpenFileDialog()

        MyDialog.Filter = "Land use file (*.dat)|*.dat|All (*.*)|*.*"

        If Trim(Lu2FileBox.Text) = "" Then
            MyDialog.InitialDirectory = AppParamsInfoCopy.WorkingDirectory
        ElseIf IO.File.Exists(Utils.GetLongPathName(Lu2FileBox.Text, Utils.DirectoryPathLength.WindowsXP)) Then
            MyDialog.InitialDirectory = System.IO.Path.GetDirectoryName(Lu2FileBox.Text)
        Else
            MyDialog.InitialDirectory = AppParamsInfoCopy.WorkingDirectory
        End If

        MyDialog.Title = "Choose a " & Utils.AppName & "  a refined land use file"

        If MyDialog.ShowDialog() = DialogResult.OK Then
            Lu2FileBox.Text = MyDialog.FileName
        End If
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Uses the same starting-folder rules, applied to the required land use file box.
    ''' </summary>
    Private Sub BrowseLuFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseLuFile.Click

        Dim MyDialog As OpenFileDialog

        MyDialog = New OpenFileDialog()

        MyDialog.Filter = "Land use file (*.dat)|*.dat|All (*.*)|*.*"

        If Trim(LuFileBox.Text) = "" Then
            MyDialog.InitialDirectory = AppParamsInfoCopy.WorkingDirectory
        ElseIf IO.File.Exists(Utils.GetLongPathName(LuFileBox.Text, Utils.DirectoryPathLength.WindowsXP)) Then
            MyDialog.InitialDirectory = System.IO.Path.GetDirectoryName(LuFileBox.Text)
        Else
            MyDialog.InitialDirectory = AppParamsInfoCopy.WorkingDirectory
        End If

        MyDialog.Title = "Choose a " & Utils.AppName & "  a  land use file"

        If MyDialog.ShowDialog() = DialogResult.OK Then
            LuFileBox.Text = MyDialog.FileName
        End If
        Cursor.Current = Cursors.Default

    End Sub

End Class
