''' <summary>
''' Lets the user pick a POSTUTIL executable and parameter file for a PostUtilInfo object held in
''' PostUtilParamCopy. The caller is expected to call GetParametersFrom to fill the two text boxes
''' before showing the dialog. Browse buttons fill the boxes from a file dialog. On OK, the entries
''' must pass validation. If they differ from the stored values, they are written back into
''' PostUtilParamCopy and the parent form's labels are refreshed. ParamsEdited records whether
''' anything changed.
''' </summary>
Public Class frmSystemParamPOSTUTIL

    Public PostUtilParamCopy As PostUtilInfo
    Private GeneralParentForm As frmGeneralInfoPOSTUTIL

#Region "Initialisation"

    Public Sub New(ByVal PostUtilParam As PostUtilInfo, ByVal ParentForm As frmGeneralInfoPOSTUTIL)
        ' Required by the Windows Form Designer.
        InitializeComponent()

        ' Copy the general parameters
        PostUtilParamCopy = PostUtilParam
        GeneralParentForm = ParentForm
    End Sub
#End Region

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Do not close if the parameters are not correct
        If ParametersCorrect() Then
            ' Only a real change sets ParamsEdited and writes the boxes back, so an OK with no
            ' edits leaves the stored values untouched.
            If FormChanged() Then
                PostUtilParamCopy.ParamsEdited = True
                ' Must run before UpdateGeneralFormInfo, because the labels are read from
                ' PostUtilParamCopy, not from the boxes.
                CopyParametersTo(PostUtilParamCopy)
                UpdateGeneralFormInfo()
            Else
                PostUtilParamCopy.ParamsEdited = False
            End If
            ' OK is returned even when nothing changed, so callers check ParamsEdited to see
            ' whether to act.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub UpdateGeneralFormInfo()
        ' WorkingDirectory is not edited on this form; its label is simply refreshed from the
        ' stored value.
        GeneralParentForm.CurrentDirectoryLabel.Text = PostUtilParamCopy.WorkingDirectory
        GeneralParentForm.ExeFileLabel.Text = PostUtilParamCopy.ExecutableFile
        GeneralParentForm.ParamFileLabel.Text = PostUtilParamCopy.ParameterFile
    End Sub

    Private Sub Browse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BrowseParamFileButton.Click, BrowseExeFileButton.Click
        Dim openfile As New OpenFileDialog
        openfile.FilterIndex = 1
        openfile.RestoreDirectory = True

        ' One handler serves both browse buttons, and sender picks which box, filter and title
        ' apply.
        If sender.Equals(BrowseExeFileButton) Then
            ' Browse executable file
            openfile.Filter = "POSTUTIL Executable (*.exe)|*.exe|All (*.*)|*.*"
            openfile.InitialDirectory = PostUtilParamCopy.ConfigFileCopy.GuessBrowsingFolder(ExecutableFileBox.Text)
            openfile.Title = "Choose a POSTUTIL Executable File"
            If openfile.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ExecutableFileBox.Text = openfile.FileName
            End If
        ElseIf sender.Equals(BrowseParamFileButton) Then
            ' Browse parameter file
            openfile.Filter = "POSTUTIL Param (*.utl)|*.utl|All (*.*)|*.*"
            openfile.InitialDirectory = PostUtilParamCopy.ConfigFileCopy.GuessBrowsingFolder(ParamFileBox.Text)
            openfile.Title = "Choose a POSTUTIL Parameter File"
            If openfile.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ParamFileBox.Text = openfile.FileName
            End If
        End If
    End Sub

#Region "Getting and Setting Parameters"
    Public Sub GetParametersFrom(ByVal PostUtilParam As PostUtilInfo)
        ExecutableFileBox.Text = PostUtilParam.ExecutableFile
        ParamFileBox.Text = PostUtilParam.ParameterFile
    End Sub
    Private Sub CopyParametersTo(ByVal PostUtilParam As PostUtilInfo)
        PostUtilParam.ExecutableFile = ExecutableFileBox.Text
        PostUtilParam.ParameterFile = ParamFileBox.Text
    End Sub
#End Region

#Region "Checking Parameters"
    Private Function ParametersCorrect() As Boolean
        ' Check the executable file
        If Len(Trim(ExecutableFileBox.Text)) = 0 Then
            MsgBox("Please specify a POSTUTIL executable file ", MsgBoxStyle.Exclamation)
            Return False
        ElseIf Not IO.File.Exists(ExecutableFileBox.Text) Then
            MsgBox("The POSTUTIL executable file " & ExecutableFileBox.Text & " can not be found", MsgBoxStyle.Exclamation)
            Return False
        End If

        ' Check the parameter file
        If Len(Trim(ParamFileBox.Text)) = 0 Then
            MsgBox("Please specify a POSTUTIL parameter file ", MsgBoxStyle.Exclamation)
            Return False
        ElseIf Not IO.File.Exists(ParamFileBox.Text) Then
            MsgBox("The POSTUTIL parameter file " & ParamFileBox.Text & " can not be found", MsgBoxStyle.Exclamation)
            Return False
        End If

        ' If program get here, all is correct
        Return True
    End Function
    Private Function FormChanged() As Boolean

        ' The executable comparison ignores case, so "C:\A.EXE" against "c:\a.exe" counts as
        ' unchanged and the stored spelling is kept. The parameter file comparison is
        ' case-sensitive.
        If PostUtilParamCopy.ExecutableFile.ToUpper <> ExecutableFileBox.Text.ToUpper Then Return True
        If PostUtilParamCopy.ParameterFile <> ParamFileBox.Text Then Return True
        Return False
    End Function
#End Region
End Class
