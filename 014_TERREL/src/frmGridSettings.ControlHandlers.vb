' Copies projection parameters from a GridSettings object into the form's text boxes. Each signed
' latitude or longitude is split into an absolute value plus an N/S or E/W selector, and that
' split is kept consistent while the user edits. Key-down handlers send every numeric box through
' a Utils check: one for decimal fields, one for integer fields. When a coordinate box loses
' focus, SetLatLonSign moves a typed minus sign into its hemisphere combo box. Two check handlers
' choose between the polar and cartesian panels, and both leave exactly one of the two visible.
Partial Public Class frmGridSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The sign of each stored value becomes the hemisphere letter and the box gets the magnitude;
    ''' for example, PSRlat0 = -71 shows 71 with S. Zero counts as north or east here because the
    ''' test is &gt;=.
    ''' </summary>
    Private Sub LoadUpPSParams(ByVal Grid As GridSettings)
        If Grid.PSRlat0 >= 0.0# Then
            Me.PSLat0Box.Text = Grid.PSRlat0
            Me.PSLat0NSBox.Text = "N"
        Else
            Me.PSLat0Box.Text = Math.Abs(Grid.PSRlat0)
            Me.PSLat0NSBox.Text = "S"
        End If

        If Grid.PSRLon0 >= 0.0# Then
            Me.PSLon0Box.Text = Grid.PSRLon0
            Me.PSLon0EWBox.Text = "E"
        Else
            Me.PSLon0Box.Text = Math.Abs(Grid.PSRLon0)
            Me.PSLon0EWBox.Text = "W"
        End If

        If Grid.PSRLat1 >= 0.0# Then
            Me.PSLat1Box.Text = Grid.PSRLat1
            Me.PSLat1NSBox.Text = "N"
        Else
            Me.PSLat1Box.Text = Math.Abs(Grid.PSRLat1)
            Me.PSLat1NSBox.Text = "S"
        End If
    End Sub

    ''' <summary>
    ''' Unlike the polar-stereographic loader, this test is strictly greater than zero, so a stored
    ''' 0.0 is shown as 0 with S or W.
    ''' </summary>
    Private Sub LoadUpEMParams(ByVal Grid As GridSettings)
        If Grid.EMRLat0 > 0.0# Then
            Me.EMLat0Box.Text = Grid.EMRLat0
            Me.EMLat0NSBox.Text = "N"
        Else
            Me.EMLat0Box.Text = Math.Abs(Grid.EMRLat0)
            Me.EMLat0NSBox.Text = "S"
        End If

        If Grid.EMRLon0 > 0.0# Then
            Me.EMLon0Box.Text = Grid.EMRLon0
            Me.EMLon0EWBox.Text = "E"
        Else
            Me.EMLon0Box.Text = Math.Abs(Grid.EMRLon0)
            Me.EMLon0EWBox.Text = "W"
        End If
    End Sub

    ''' <summary>
    ''' Uses the same sign split as the EM loader, so zero lands on S or W; the false easting and
    ''' northing are copied unchanged, keeping any sign.
    ''' </summary>
    Private Sub LoadUpLAZAParams(ByVal Grid As GridSettings)
        If Grid.LAZARLat0 > 0.0# Then
            Me.LAZALat0Box.Text = Grid.LAZARLat0
            Me.LAZALat0NSBox.Text = "N"
        Else
            Me.LAZALat0Box.Text = Math.Abs(Grid.LAZARLat0)
            Me.LAZALat0NSBox.Text = "S"
        End If

        If Grid.LAZARLon0 > 0.0# Then
            Me.LAZALon0Box.Text = Grid.LAZARLon0
            Me.LAZALon0EWBox.Text = "E"
        Else
            Me.LAZALon0Box.Text = Math.Abs(Grid.LAZARLon0)
            Me.LAZALon0EWBox.Text = "W"
        End If

        Me.LAZAFalseEastingBox.Text = Grid.LAZAFEast
        Me.LAZAFalseNorthingBox.Text = Grid.LAZAFNorth
    End Sub

    Private Sub OtherGridTypeButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OtherGridTypeButton.CheckedChanged
        ' Panel2 holds the polar/cartesian choice, so it is shown only for the other grid type,
        ' and the current radio state immediately picks the panel.
        If Me.OtherGridTypeButton.Checked = True Then
            'choose if cartesian or polar
            Me.Panel2.Visible = True
            If Me.PolarGridTypeRadioButton.Checked = True Then
                Me.PolarGridPanel.Visible = True
                Me.CartesianGridPanel.Visible = False
            Else
                'assume cartesian
                Me.PolarGridPanel.Visible = False
                Me.CartesianGridPanel.Visible = True
            End If
        Else
            ' Leaving the other grid type hides the choice and always falls back to the cartesian
            ' panel, whatever the polar radio button says.
            Me.Panel2.Visible = False
            Me.PolarGridPanel.Visible = False
            Me.CartesianGridPanel.Visible = True
        End If

    End Sub


    Private Sub DoubleTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles XRefBox.KeyDown, YRefBox.KeyDown, LAZALat0Box.KeyDown, LAZALon0Box.KeyDown, LAZAFalseEastingBox.KeyDown, LAZAFalseNorthingBox.KeyDown, LCCLat0Box.KeyDown, LCCLat1Box.KeyDown, LCCLat2Box.KeyDown, LCCLon0Box.KeyDown, LCCFalseEastBox.KeyDown, LCCFalseNorthBox.KeyDown, PSLat0Box.KeyDown, PSLat1Box.KeyDown, PSLon0Box.KeyDown, EMLat0Box.KeyDown, EMLon0Box.KeyDown, TTMLat0Box.KeyDown, TTMLon0Box.KeyDown, TTMFalseEastBox.KeyDown, TTMFalseNorthBox.KeyDown
        ' Shared by every box holding a decimal value; the grid counts and the UTM zone use the
        ' integer check below instead.
        Utils.CheckIsKeyNumericDbl(e)
    End Sub

    Private Sub IntTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles NxBox.KeyDown, NyBox.KeyDown, UTMZoneBox.KeyDown
        Utils.CheckIsKeyNumericInt(e)
    End Sub

    Private Sub LAZALat0Box_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LAZALat0Box.LostFocus
        ' Each LostFocus handler pairs a value box with its own hemisphere combo box; a new
        ' coordinate box needs its own handler here to get the same sign handling.
        SetLatLonSign(Me.LAZALat0Box, Me.LAZALat0NSBox)
    End Sub

    Private Sub LAZALon0Box_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LAZALon0Box.LostFocus
        SetLatLonSign(Me.LAZALon0Box, Me.LAZALon0EWBox)
    End Sub

    Private Sub LCCLat0Box_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LCCLat0Box.LostFocus
        SetLatLonSign(Me.LCCLat0Box, Me.LCCLat0NSBox)
    End Sub

    Private Sub LCCLon0Box_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LCCLon0Box.LostFocus
        SetLatLonSign(Me.LCCLon0Box, Me.LCCLon0EWBox)
    End Sub

    Private Sub LCCLat1Box_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LCCLat1Box.LostFocus
        SetLatLonSign(Me.LCCLat1Box, Me.LCCLat1NSBox)
    End Sub

    Private Sub LCCLat2Box_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LCCLat2Box.LostFocus
        SetLatLonSign(Me.LCCLat2Box, Me.LCCLat2NSBox)
    End Sub

    Private Sub TTMLat0Box_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TTMLat0Box.LostFocus
        SetLatLonSign(Me.TTMLat0Box, Me.TTMLat0NSBox)
    End Sub

    Private Sub TTMLon0Box_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TTMLon0Box.LostFocus
        SetLatLonSign(Me.TTMLon0Box, Me.TTMLon0EWBox)
    End Sub

    Private Sub PSLat0Box_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PSLat0Box.LostFocus
        SetLatLonSign(Me.PSLat0Box, Me.PSLat0NSBox)
    End Sub

    Private Sub PSLon0Box_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PSLon0Box.LostFocus
        SetLatLonSign(Me.PSLon0Box, Me.PSLon0EWBox)
    End Sub

    Private Sub EMLat0Box_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles EMLat0Box.LostFocus
        SetLatLonSign(Me.EMLat0Box, Me.EMLat0NSBox)
    End Sub

    Private Sub EMLon0Box_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles EMLon0Box.LostFocus
        SetLatLonSign(Me.EMLon0Box, Me.EMLon0EWBox)
    End Sub

    Private Sub SetLatLonSign(ByVal t As TextBox, ByVal l As ComboBox)
        'if I enter a negative lat or lng then select the correct pull down and fixes the 
        'negative in the box
        If Microsoft.VisualBasic.Left(Trim(t.Text), 1) = "-" AndAlso IsNumeric(t.Text) Then
            ' The magnitude replaces the text, because the sign now lives in the combo box.
            t.Text = Math.Abs(CType(t.Text, Double))
            ' With nothing selected yet, a negative value picks the second entry, index 1.
            If l.SelectedIndex = -1 Then
                l.SelectedIndex = 1
            Else
                ' The remainder is written back into SelectedIndex, so (index+1) mod 2 flips 0 to
                ' 1 and 1 to 0. Typing -30 while the first entry is selected gives 30 with the
                ' second entry; typing it while the second is selected gives 30 with the first.
                Math.DivRem(l.SelectedIndex + 1, 2, l.SelectedIndex)

            End If
        Else
            ' A non-negative or non-numeric entry never changes an existing choice; it only fills
            ' an empty selector with the first entry.
            If l.SelectedIndex = -1 Then
                l.SelectedIndex = 0
            End If
        End If
    End Sub

    Private Sub PolarGridTypeRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PolarGridTypeRadioButton.CheckedChanged

        ' Runs whether or not the other grid type is checked, so the panels can switch even while
        ' Panel2 is hidden.
        If Me.PolarGridTypeRadioButton.Checked = True Then
            Me.PolarGridPanel.Visible = True
            Me.CartesianGridPanel.Visible = False
        Else
            'assume cartesian
            Me.PolarGridPanel.Visible = False
            Me.CartesianGridPanel.Visible = True
        End If
    End Sub

End Class
