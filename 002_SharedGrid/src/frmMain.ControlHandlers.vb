' Moves grid projection settings between a GridSettings object and the form's controls, and
' handles opening and saving grid files. Each signed latitude or longitude is shown as a magnitude
' in a text box plus a hemisphere letter in a paired combo box. The LostFocus handlers turn a
' typed minus sign back into that letter. Opening reads a file into Grid with Grid.Read and then
' pushes it to the controls with LoadUpParams. Saving runs the other way: ParametersCorrect, then
' CopyParamsToGrid, then Grid.UpdateSharedGridFile. Grid and CurrentCmnFile are shared by all
' these paths, so the copy must come before the write or stale values are saved.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Splits each signed angle into a magnitude and a letter, with zero counted as N or E. For
    ''' example, LCCRLat0 = -35.5 shows "35.5" with "S". Numbers go into Text through Visual Basic's
    ''' implicit Double-to-String conversion.
    ''' </summary>
    Private Sub LoadUpLCCParams(ByVal Grid As GridSettings)
        If Grid.LCCRLat0 >= 0 Then
            LCCLat0Box.Text = Grid.LCCRLat0
            LCCLat0NSBox.Text = "N"
        Else
            LCCLat0Box.Text = System.Math.Abs(Grid.LCCRLat0)
            LCCLat0NSBox.Text = "S"
        End If
        If Grid.LCCRLon0 >= 0 Then
            LCCLon0Box.Text = Grid.LCCRLon0
            LCCLon0EWBox.Text = "E"
        Else
            LCCLon0Box.Text = System.Math.Abs(Grid.LCCRLon0)
            LCCLon0EWBox.Text = "W"
        End If
        If Grid.LCCRLat1 >= 0 Then
            LCCLat1Box.Text = Grid.LCCRLat1
            LCCLat1NSBox.Text = "N"
        Else
            LCCLat1Box.Text = System.Math.Abs(Grid.LCCRLat1)
            LCCLat1NSBox.Text = "S"
        End If
        If Grid.LCCRLat2 >= 0 Then
            LCCLat2Box.Text = Grid.LCCRLat2
            LCCLat2NSBox.Text = "N"
        Else
            LCCLat2Box.Text = System.Math.Abs(Grid.LCCRLat2)
            LCCLat2NSBox.Text = "S"
        End If
        ' False easting and northing are copied as they are, so any sign stays in the text.
        LCCFalseEastBox.Text = Grid.LCCFEast
        LCCFalseNorthBox.Text = Grid.LCCFNorth
    End Sub
    ''' <summary>
    ''' Follows the same sign-splitting rule as the LCC loader, but for only one origin latitude and
    ''' longitude.
    ''' </summary>
    Private Sub LoadUpTTMParams(ByVal Grid As GridSettings)
        If Grid.TTMRlat0 >= 0 Then
            TTMLat0Box.Text = Grid.TTMRlat0
            TTMLat0NSBox.Text = "N"
        Else
            TTMLat0Box.Text = System.Math.Abs(Grid.TTMRlat0)
            TTMLat0NSBox.Text = "S"
        End If

        If Grid.TTMRLon0 >= 0 Then
            TTMLon0Box.Text = Grid.TTMRLon0
            TTMLon0EWBox.Text = "E"
        Else
            TTMLon0Box.Text = System.Math.Abs(Grid.TTMRLon0)
            TTMLon0EWBox.Text = "W"
        End If

        TTMFalseEastBox.Text = Grid.TTMFEast
        TTMFalseNorthBox.Text = Grid.TTMFNorth
    End Sub

    ''' <summary>
    ''' Loads only the angles; this loader sets no false easting or northing boxes.
    ''' </summary>
    Private Sub LoadUpPSParams(ByVal Grid As GridSettings)
        If Grid.PSRlat0 >= 0 Then
            PSLat0Box.Text = Grid.PSRlat0
            PSLat0NSBox.Text = "N"
        Else
            PSLat0Box.Text = System.Math.Abs(Grid.PSRlat0)
            PSLat0NSBox.Text = "S"
        End If
        If Grid.PSRLon0 >= 0 Then
            PSLon0Box.Text = Grid.PSRLon0
            PSLon0EWBox.Text = "E"
        Else
            PSLon0Box.Text = System.Math.Abs(Grid.PSRLon0)
            PSLon0EWBox.Text = "W"
        End If

        If Grid.PSRLat1 >= 0 Then
            PSLat1Box.Text = Grid.PSRLat1
            PSLat1NSBox.Text = "N"
        Else
            PSLat1Box.Text = System.Math.Abs(Grid.PSRLat1)
            PSLat1NSBox.Text = "S"
        End If
    End Sub

    Private Sub LoadUpEMParams(ByVal Grid As GridSettings)
        ' Here the test is > 0, so an origin of exactly 0 shows "0" with "S" or "W". The LCC, TTM
        ' and PS loaders use >= 0 and show "N" or "E" for zero.
        If Grid.EMRLat0 > 0 Then
            EMLat0Box.Text = Grid.EMRLat0
            EMLat0NSBox.Text = "N"
        Else

            EMLat0Box.Text = System.Math.Abs(Grid.EMRLat0)
            EMLat0NSBox.Text = "S"
        End If
        If Grid.EMRLon0 > 0 Then
            EMLon0Box.Text = Grid.EMRLon0
            EMLon0EWBox.Text = "E"
        Else
            EMLon0Box.Text = System.Math.Abs(Grid.EMRLon0)
            EMLon0EWBox.Text = "W"
        End If
    End Sub

    Private Sub LoadUpLAZAParams(ByVal Grid As GridSettings)
        ' Uses the same strict > 0 test as the EM loader, so zero shows as "S" or "W".
        If Grid.LAZARLat0 > 0 Then
            LAZALat0Box.Text = Grid.LAZARLat0
            LAZALat0NSBox.Text = "N"
        Else

            LAZALat0Box.Text = System.Math.Abs(Grid.LAZARLat0)
            LAZALat0NSBox.Text = "S"
        End If
        If Grid.LAZARLon0 > 0 Then
            LAZALon0Box.Text = Grid.LAZARLon0
            LAZALon0EWBox.Text = "E"
        Else
            LAZALon0Box.Text = System.Math.Abs(Grid.LAZARLon0)
            LAZALon0EWBox.Text = "W"
        End If
        LAZAFalseEastingBox.Text = Grid.LAZAFEast
        LAZAFalseNorthingBox.Text = Grid.LAZAFNorth
    End Sub

    ''' <summary>
    ''' Panel2 is visible only while this button is checked; inside it, the polar radio button picks
    ''' which panel shows. When the button is unchecked, the cartesian panel is forced visible
    ''' whatever the polar choice is.
    ''' </summary>
    Private Sub OtherGridTypeButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OtherGridTypeButton.CheckedChanged
        If OtherGridTypeButton.Checked Then
            Panel2.Visible = True
            If PolarGridTypeRadioButton.Checked Then
                PolarGridPanel.Visible = True
                CartesianGridPanel.Visible = False
            Else
                PolarGridPanel.Visible = False
                CartesianGridPanel.Visible = True
            End If
        Else
            Panel2.Visible = False
            PolarGridPanel.Visible = False
            CartesianGridPanel.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' One KeyDown handler serves every real-valued box, including the reference coordinates and
    ''' false offsets. It passes the KeyEventArgs to Utils.CheckIsKeyNumericDbl, which decides what
    ''' happens to the key.
    ''' </summary>
    Private Sub DoubleTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles LAZALat0Box.KeyDown, LAZALon0Box.KeyDown, LCCLat0Box.KeyDown, LCCLon0Box.KeyDown, LCCLat1Box.KeyDown, LCCLat2Box.KeyDown, _
        PSLat0Box.KeyDown, PSLon0Box.KeyDown, PSLat1Box.KeyDown, EMLat0Box.KeyDown, EMLon0Box.KeyDown, TTMLon0Box.KeyDown, TTMLat0Box.KeyDown, _
        XRefBox.KeyDown, YRefBox.KeyDown, LCCFalseEastBox.KeyDown, LCCFalseNorthBox.KeyDown, TTMFalseEastBox.KeyDown, TTMFalseNorthBox.KeyDown, _
        LAZAFalseEastingBox.KeyDown, LAZAFalseNorthingBox.KeyDown
        Utils.CheckIsKeyNumericDbl(e)
    End Sub
    ''' <summary>
    ''' Integer-only counterpart for the cell counts and the UTM zone, using
    ''' Utils.CheckIsKeyNumericInt.
    ''' </summary>
    Private Sub IntTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles NxBox.KeyDown, NyBox.KeyDown, UTMZoneBox.KeyDown

        Utils.CheckIsKeyNumericInt(e)
    End Sub

    ''' <summary>
    ''' Each LostFocus handler pairs one angle box with its own hemisphere combo and lets
    ''' SetLatLonSign reconcile them.
    ''' </summary>
    Private Sub LAZALat0Box_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LAZALat0Box.LostFocus
        SetLatLonSign(LAZALat0Box, LAZALat0NSBox)
    End Sub
    Private Sub LAZALon0Box_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LAZALon0Box.LostFocus
        SetLatLonSign(LAZALon0Box, LAZALon0EWBox)
    End Sub

    Private Sub LCCLat0Box_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LCCLat0Box.LostFocus
        SetLatLonSign(LCCLat0Box, LCCLat0NSBox)
    End Sub
    Private Sub LCCLon0Box_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LCCLon0Box.LostFocus
        SetLatLonSign(LCCLon0Box, LCCLon0EWBox)
    End Sub
    Private Sub LCCLat1Box_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LCCLat1Box.LostFocus
        SetLatLonSign(LCCLat1Box, LCCLat1NSBox)
    End Sub
    Private Sub LCCLat2Box_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LCCLat2Box.LostFocus
        SetLatLonSign(LCCLat2Box, LCCLat2NSBox)
    End Sub


    Private Sub TTMLat0Box_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TTMLat0Box.LostFocus
        SetLatLonSign(TTMLat0Box, TTMLat0NSBox)
    End Sub

    Private Sub TTMLon0Box_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TTMLon0Box.LostFocus
        SetLatLonSign(TTMLon0Box, TTMLon0EWBox)
    End Sub

    Private Sub PSLat0Box_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PSLat0Box.LostFocus
        SetLatLonSign(PSLat0Box, PSLat0NSBox)
    End Sub

    Private Sub PSLon0Box_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PSLon0Box.LostFocus
        SetLatLonSign(PSLon0Box, PSLon0EWBox)
    End Sub

    Private Sub EMLat0Box_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles EMLat0Box.LostFocus
        SetLatLonSign(EMLat0Box, EMLat0NSBox)
    End Sub

    Private Sub EMLon0Box_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles EMLon0Box.LostFocus
        SetLatLonSign(EMLon0Box, EMLon0EWBox)
    End Sub

    ''' <summary>
    ''' Normalises an angle box so it holds a magnitude and the sign lives in the combo. Combo index
    ''' 0 is taken as N/E and index 1 as S/W.
    ''' </summary>
    Private Sub SetLatLonSign(ByVal t As TextBox, ByVal l As ComboBox)
        ' The leading character is checked after trimming, so " -12" counts as negative. Text that
        ' only starts with "-" but is not numeric is left unchanged.
        If Microsoft.VisualBasic.Left(Trim(t.Text), 1) = "-" AndAlso IsNumeric(t.Text) Then
            t.Text = System.Math.Abs(CDbl(t.Text))
            If l.SelectedIndex = -1 Then
                ' With no hemisphere chosen yet, a negative entry selects index 1. For example,
                ' "-12.5" becomes "12.5" with S or W selected.
                l.SelectedIndex = 1
            Else
                ' Sets SelectedIndex to (index + 1) mod 2 and discards the quotient, so the
                ' hemisphere flips: 0 becomes 1 and 1 becomes 0. Typing "-20" while S is selected
                ' therefore gives "20" N. The property is passed ByRef, so Visual Basic copies the
                ' remainder back into SelectedIndex.
                System.Math.DivRem(l.SelectedIndex + 1, 2, l.SelectedIndex)
            End If
        Else
            ' A positive or non-numeric entry only fills in a default of N or E when nothing is
            ' selected; an existing choice is kept.
            If l.SelectedIndex = -1 Then l.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Repeats the inner branch of OtherGridTypeButton_CheckedChanged so both handlers leave the
    ''' panels in the same state.
    ''' </summary>
    Private Sub PolarGridTypeRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PolarGridTypeRadioButton.CheckedChanged
        If PolarGridTypeRadioButton.Checked Then
            PolarGridPanel.Visible = True
            CartesianGridPanel.Visible = False
        Else
            PolarGridPanel.Visible = False
            CartesianGridPanel.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' FilterIndex 1 selects the .cmn filter first, but .inp control files can also be read.
    ''' </summary>
    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        Dim OpenCMNfile As New OpenFileDialog
        OpenCMNfile.FilterIndex = 1
        OpenCMNfile.RestoreDirectory = True
        OpenCMNfile.Filter() = "Grid (*.cmn)|*.cmn|Control file (*.inp)|*.inp|All (*.*)|*.*"
        OpenCMNfile.InitialDirectory = CurrentDirectory.Text
        OpenCMNfile.Title = "Choose a grid parameters File or a control file to extract data from"
        If OpenCMNfile.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Controls, the current file and the title change only when Grid.Read reports success.
            ' On failure the form keeps showing the previous values.
            If Grid.Read(OpenCMNfile.FileName()) Then
                LoadUpParams(Grid)
                ' CurrentCmnFile takes the chosen path whatever its extension, so a later plain
                ' Save writes to that same file. The title line below always appends ".cmn".
                CurrentCmnFile = OpenCMNfile.FileName()
                Me.Text = System.IO.Path.GetFileNameWithoutExtension(OpenCMNfile.FileName()) & ".cmn" & " - Shared Common Information"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Starts browsing at the typed directory when it exists, otherwise at the application folder.
    ''' </summary>
    Private Sub BrowseFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseFolder.Click
        Dim fbd1 As New FolderBrowserDialog
        fbd1.RootFolder = Environment.SpecialFolder.MyComputer
        If System.IO.Directory.Exists(CurrentDirectory.Text) Then
            fbd1.SelectedPath = CurrentDirectory.Text
        Else
            fbd1.SelectedPath = My.Application.Info.DirectoryPath
        End If
        fbd1.Description = "Select a Current Working Directory:"
        If fbd1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Assigning Text raises CurrentDirectory_textchanged, which passes the new folder on
            ' to ConfigFileCopy.
            CurrentDirectory.Text = fbd1.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' TextChanged fires on every keystroke, so ConfigFileCopy is updated only when the text names
    ''' an existing directory. Partial paths typed on the way are ignored.
    ''' </summary>
    Private Sub CurrentDirectory_textchanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CurrentDirectory.TextChanged
        If System.IO.Directory.Exists(CurrentDirectory.Text) Then
            ConfigFileCopy.WorkDir = CurrentDirectory.Text
            ConfigFileCopy.Update()
        End If
    End Sub


    ''' <summary>
    ''' IsNumeric accepts decimals, and CType to Integer rounds half to even, so "2.5" counts as 2
    ''' layers and "0.4" as 0, which is rejected. The layers form opens modeless with Grid and
    ''' leaves this form usable.
    ''' </summary>
    Private Sub FaceHeightsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FaceHeightsButton.Click
        If Not IsNumeric(NzBox.Text) Then
            MessageBox.Show("Please enter a number of vertical layers", "Shared common grid", MessageBoxButtons.OK)
        ElseIf CType(NzBox.Text, Integer) > 0 Then
            Dim NewForm
            NewForm = New frmLayersheight(Grid)
            NewForm.Show()
        Else
            MessageBox.Show("Number of layers must be positive", Utils.AppName, MessageBoxButtons.OK)
        End If
    End Sub

    ''' <summary>
    ''' The controls are checked first and copied into Grid second, because SaveCmnFile writes
    ''' whatever Grid holds.
    ''' </summary>
    Private Sub MenuSaveFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSaveFile.Click
        If ParametersCorrect() Then
            CopyParamsToGrid(Grid)
            SaveCmnFile()
        End If
    End Sub

    ''' <summary>
    ''' Same gate and copy as Save, but always asks for a file name.
    ''' </summary>
    Private Sub MenuSaveAsFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSaveAsFile.Click
        If ParametersCorrect() Then
            CopyParamsToGrid(Grid)
            SaveCmnFile(True)
        End If
    End Sub

    Private Sub MenuExitFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuExitFile.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Asks for a name when no file is current or Save As was chosen; otherwise it overwrites
    ''' CurrentCmnFile without asking.
    ''' </summary>
    Private Sub SaveCmnFile(Optional ByVal SaveAs As Boolean = False)
        If CurrentCmnFile = "" Or SaveAs Then
            Dim SaveCMNfile As New SaveFileDialog
            SaveCMNfile.FilterIndex = 1
            SaveCMNfile.RestoreDirectory = True
            SaveCMNfile.InitialDirectory = CurrentDirectory.Text
            If SaveAs Then
                SaveCMNfile.Filter() = "Grid (*.cmn)|*.cmn|All (*.*)|*.*"
                SaveCMNfile.Title = "Save file As"
            Else
                SaveCMNfile.Filter() = "Grid (*.cmn)|*.cmn|All (*.*)|*.*"
                SaveCMNfile.Title = "Choose a file Name"
            End If

            ' A cancelled dialog writes nothing and leaves CurrentCmnFile and the title unchanged.
            ' Both dialog branches use the same filter; only the title differs.
            If SaveCMNfile.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Grid.UpdateSharedGridFile(SaveCMNfile.FileName)
                ' Unlike the open path, the title here uses the extension actually chosen.
                Me.Text = System.IO.Path.GetFileNameWithoutExtension(SaveCMNfile.FileName) _
                    & System.IO.Path.GetExtension(SaveCMNfile.FileName) & " - Shared Common Information"
                CurrentCmnFile = SaveCMNfile.FileName
            End If
        Else
            Grid.UpdateSharedGridFile(CurrentCmnFile)
        End If
    End Sub

    ''' <summary>
    ''' Resizes the face-height array as soon as the layer count changes. Lowering Nz drops the
    ''' highest entries, and raising it adds zeroed slots.
    ''' </summary>
    Private Sub NzBox_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles NzBox.LostFocus
        If IsNumeric(NzBox.Text) Then
            ' Face heights already entered are kept. The array has Nz + 1 entries (indices 0 to
            ' Nz). For example, 10 layers give 11 faces.
            ReDim Preserve Grid.ZFaces(CType(NzBox.Text, Integer))
        End If
    End Sub
End Class
