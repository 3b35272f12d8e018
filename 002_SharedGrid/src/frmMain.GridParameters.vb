' Backs a dialog that edits grid settings. The constructor reads a grid file named in a
' configuration file into the GridSettings object held in Grid and copies its values into the
' controls. A chain of combo boxes narrows continent, datum, region and datum code from
' Grid.DatumInfoList. The projection is chosen by list index, and the same index order (UTM, LCC,
' GEO, TTM, PS, EM, LAZA) is relied on by panel switching, loading, copying, change checks and the
' name-to-index maps. In the closing handler, on Yes, ParametersCorrect and FormChanged run before
' the values are copied back with CopyParamsToGrid and saved.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Constructor etc"

    ''' <summary>
    ''' InitializeComponent runs before any control is touched. Grid is created even when the grid
    ''' file is missing, so later handlers always have an object to read. The continent list is
    ''' filled from whatever Grid.DatumInfoList holds after that.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Initialize the Grid object
        Grid = New GridSettings
        ' read the cmn filename from the .ini file
        CurrentCmnFile = ConfigFileCopy.Find("GRID_PATHNAME")
        ' Set the working directory from the ini file
        CurrentDirectory.Text = ConfigFileCopy.WorkDir
        ' Read the grid file
        If IO.File.Exists(CurrentCmnFile) Then
            ' Read fills Grid from the file, and LoadUpParams must follow it so the controls show
            ' the values just read. FormChanged later compares the controls against these same
            ' Grid values.
            Grid.Read(CurrentCmnFile)
            LoadUpParams(Grid)
        End If

        'Add the base resource locations to the list box and preselect
        ' the first root directory

        Dim i As Integer
        Dim j As Integer
        ' set the starting item
        i = 0
        ' select all results
        j = Grid.DatumInfoList.GetUpperBound(0)
        ' Walks every entry from index 0 to the upper bound of DatumInfoList, building the first
        ' level of the continent, datum, region, datum code chain.
        For i = i To j
            ' FindString returns the index of the first item that starts with the given text,
            ' ignoring case, or -1. This adds each continent once, and a name that an existing
            ' item already begins with also counts as present.
            If ContinentBox.FindString(Grid.DatumInfoList(i).Continent) < 0 Then
                ContinentBox.Items.Add(Grid.DatumInfoList(i).Continent)

            End If
        Next i

    End Sub
#End Region
#Region "Support functions"

    ''' <summary>
    ''' Field initializers run before the constructor body, so this configuration object already
    ''' exists when the constructor reads GRID_PATHNAME and WorkDir from it.
    ''' </summary>
    Private ConfigFileCopy As New ConfigFileInfo(My.Application.Info.DirectoryPath & "\CALPRO.CFG")

    ''' <summary>
    ''' Returns True when any general field, or any field of the selected projection, differs from
    ''' Grid. Box text is compared with Grid's numbers after implicit conversion, so "10" and "10.0"
    ''' both equal 10. Geographic (index 2) has no extra fields to check.
    ''' </summary>
    Private Function FormChanged() As Boolean
        Dim DataChanged As Boolean = False
        ' Or evaluates every operand, unlike OrElse. Only the selected projection's boxes are
        ' converted and compared: the others are not saved, and may hold no number.
        With Me
            ' The index tests pair each projection's check with its place in the list: 0 UTM, 1
            ' LCC, 3 TTM, 4 PS, 5 EM, 6 LAZA. Reordering the list items means changing these
            ' numbers together with GetProjection, GetIndexFrom and the other Select Case blocks.
            If CBool(.XRefBox.Text <> Grid.RefX) Or _
                CBool(.YRefBox.Text <> Grid.RefY) Or _
                CBool(CLng(.NxBox.Text) <> Grid.NX) Or _
                CBool(CLng(.NyBox.Text) <> Grid.NY) Or _
                CBool(CLng(.NzBox.Text) <> Grid.NZ) Or _
                CBool(.ResolutionBox.Text <> Grid.Resolution) Or _
                CBool(.DatumCodeBox.Text <> Grid.DatumCode) Or _
                .ProjectionTypeList.SelectedItem <> Grid.ProjectionType Or _
                (.ProjectionTypeList.SelectedIndex = 1 AndAlso LCCProjChanged()) Or _
                (.ProjectionTypeList.SelectedIndex = 5 AndAlso EMProjChanged()) Or _
                (.ProjectionTypeList.SelectedIndex = 3 AndAlso TTMProjChanged()) Or _
                (.ProjectionTypeList.SelectedIndex = 4 AndAlso PSProjChanged()) Or _
                (.ProjectionTypeList.SelectedIndex = 0 AndAlso UTMProjChanged()) Or _
                (.ProjectionTypeList.SelectedIndex = 6 AndAlso LAZAProjChanged()) _
                Then
                DataChanged = True
            End If
        End With

        Return DataChanged
    End Function
    ''' <summary>
    ''' Each angle is passed to Utils.ConvLatLonToSignedDbl together with its hemisphere box. The
    ''' result is compared with the signed value that CopyLCCParams stores, where "30" with "S"
    ''' becomes -30. The false easting and northing are compared as text against Grid's numbers.
    ''' </summary>
    Private Function LCCProjChanged() As Boolean

        If CBool(Utils.ConvLatLonToSignedDbl(LCCLat0Box, LCCLat0NSBox) <> Grid.LCCRLat0) Or _
        CBool(Utils.ConvLatLonToSignedDbl(LCCLat1Box, LCCLat1NSBox) <> Grid.LCCRLat1) Or _
        CBool(Utils.ConvLatLonToSignedDbl(LCCLat2Box, LCCLat2NSBox) <> Grid.LCCRLat2) Or _
        CBool(Utils.ConvLatLonToSignedDbl(LCCLon0Box, LCCLon0EWBox) <> Grid.LCCRLon0) Or _
        CBool(LCCFalseEastBox.Text <> Grid.LCCFEast) Or _
        CBool(LCCFalseNorthBox.Text <> Grid.LCCFNorth) _
         Then
            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Same pattern as LCCProjChanged, applied to the TTM origin latitude and longitude and the TTM
    ''' false easting and northing.
    ''' </summary>
    Private Function TTMProjChanged() As Boolean

        If CBool(Utils.ConvLatLonToSignedDbl(TTMLat0Box, TTMLat0NSBox) <> Grid.TTMRlat0) Or _
        CBool(Utils.ConvLatLonToSignedDbl(TTMLon0Box, TTMLon0EWBox) <> Grid.TTMRLon0) Or _
        CBool(TTMFalseEastBox.Text <> Grid.TTMFEast) Or _
        CBool(TTMFalseNorthBox.Text <> Grid.TTMFNorth) _
         Then
            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Same pattern for the LAZA origin and false offsets, which are the values CopyLAZAParams
    ''' writes.
    ''' </summary>
    Private Function LAZAProjChanged() As Boolean

        If CBool(Utils.ConvLatLonToSignedDbl(LAZALat0Box, LAZALat0NSBox) <> Grid.LAZARLat0) Or _
        CBool(Utils.ConvLatLonToSignedDbl(LAZALon0Box, LAZALon0EWBox) <> Grid.LAZARLon0) Or _
        CBool(LAZAFalseEastingBox.Text <> Grid.LAZAFEast) Or _
        CBool(LAZAFalseNorthingBox.Text <> Grid.LAZAFNorth) _
         Then
            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' EM has only an origin latitude and longitude to compare, matching the two values
    ''' CopyEMParams stores.
    ''' </summary>
    Private Function EMProjChanged() As Boolean

        If CBool(Utils.ConvLatLonToSignedDbl(EMLat0Box, EMLat0NSBox) <> Grid.EMRLat0) Or _
        CBool(Utils.ConvLatLonToSignedDbl(EMLon0Box, EMLon0EWBox) <> Grid.EMRLon0) _
         Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' PS compares the origin pair plus a second latitude, which are the three values CopyPSParams
    ''' writes.
    ''' </summary>
    Private Function PSProjChanged() As Boolean

        If CBool(Utils.ConvLatLonToSignedDbl(PSLat0Box, PSLat0NSBox) <> Grid.PSRlat0) Or _
        CBool(Utils.ConvLatLonToSignedDbl(PSLon0Box, PSLon0EWBox) <> Grid.PSRLon0) Or _
        CBool(Utils.ConvLatLonToSignedDbl(PSLat1Box, PSLat1NSBox) <> Grid.PSRLat1) _
         Then
            Return True
        Else
            Return False
        End If

    End Function
    Private Function UTMProjChanged() As Boolean

        ' CInt rounds the zone text to a whole number before comparing, so "12.4" compares as 12.
        ' The hemisphere is compared through SelectedItem.
        If CBool(CInt(UTMZoneBox.Text) <> Grid.UTMZone) Or _
        HemisBox.SelectedItem <> Grid.Hemisphere _
         Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' The checks run in a fixed order and return at the first failure, so the user sees one
    ''' message at a time. The function returns True only when all four checks pass.
    ''' </summary>
    Private Function ParametersCorrect() As Boolean
        Dim OK As Boolean = True
        With Me
            If Trim(DatumCodeBox.Text) = "" Then
                MessageBox.Show("Please enter a DATUM code", Utils.AppName(), MessageBoxButtons.OK)
                Return False
            End If
            ' SelectedIndex is -1 when nothing is chosen. A time zone must be picked because
            ' CopyParamsToGrid parses the selected item's text.
            If TimeZoneBox.SelectedIndex = -1 Then
                MessageBox.Show("Please select a time zone", Utils.AppName(), MessageBoxButtons.OK)
                Return False
            End If
            If ProjectionTypeList.SelectedIndex = -1 Then
                MessageBox.Show("Please select a projection type", Utils.AppName(), MessageBoxButtons.OK)
                Return False
            End If
            ' IsNumeric guards the CLng(NzBox.Text) conversion done in FormChanged and
            ' CopyParamsToGrid.
            If Not (IsNumeric(.NzBox.Text)) Then
                MessageBox.Show("Enter a numerical value for the number of layers", Utils.AppName(), MessageBoxButtons.OK)
                Return False
            End If
        End With

        Return OK
    End Function
    ''' <summary>
    ''' Writes every control value into g, converting text with CDbl or CLng; a box holding no
    ''' number makes the conversion throw. Only the selected projection's parameters are copied, so
    ''' the other projections' fields in g keep their earlier values.
    ''' </summary>
    Private Sub CopyParamsToGrid(ByRef g As GridSettings)

        g.RefX = CDbl(XRefBox.Text)
        g.RefY = CDbl(YRefBox.Text)
        g.NX = CLng(NxBox.Text)
        g.NY = CLng(NyBox.Text)
        g.NZ = CLng(NzBox.Text)
        g.Resolution = CDbl(ResolutionBox.Text)
        ' ProjectionType is stored as its short name, derived from the list index by
        ' GetProjection.
        g.ProjectionType = GetProjection(ProjectionTypeList.SelectedIndex)
        CopyProjectionParams(g, ProjectionTypeList.SelectedIndex)
        g.DatumCode = DatumCodeBox.Text
        ' GetTimeZoneVal returns hours as a string, such as "5.5", and CDbl turns that back into a
        ' Double.
        g.TimeZone = CDbl(GetTimeZoneVal(TimeZoneBox.SelectedItem))

    End Sub

    ''' <summary>
    ''' Maps a list index to a projection name and is the inverse of GetIndexFrom. An index outside
    ''' 0 to 6, including -1, matches no case and returns Nothing.
    ''' </summary>
    Private Function GetProjection(ByVal ProjIndex As Integer) As String

        Select Case ProjIndex
            Case 0
                Return ("UTM")
            Case 1
                Return ("LCC")
            Case 2
                Return ("GEO")
            Case 3
                Return ("TTM")
            Case 4
                Return ("PS")
            Case 5
                Return ("EM")
            Case 6
                Return ("LAZA")
        End Select

    End Function
    ''' <summary>
    ''' Dispatches on the same index order as GetProjection. Geographic has no parameters, and any
    ''' other unmatched index copies nothing.
    ''' </summary>
    Private Sub CopyProjectionParams(ByRef g As GridSettings, ByVal ProjIndex As Integer)
        Select Case ProjIndex
            Case 0
                CopyUTMParams(g)
            Case 1
                CopyLCCParams(g)
            Case 2
                'Nothing to do for geographic
            Case 3
                CopyTTMParams(g)
            Case 4
                CopyPSParams(g)
            Case 5
                CopyEMParams(g)
            Case 6
                CopyLAZAParams(g)
        End Select

    End Sub

    Private Sub CopyUTMParams(ByRef g As GridSettings)

        g.UTMZone = CInt(UTMZoneBox.Text)
        g.Hemisphere = HemisBox.Text

    End Sub
    ''' <summary>
    ''' Each angle becomes negative unless its hemisphere box reads exactly "N" (latitudes) or "E"
    ''' (longitudes). For example, Lon0 "100" with "W" stores -100.
    ''' </summary>
    Private Sub CopyLCCParams(ByRef g As GridSettings)

        If LCCLat0NSBox.Text = "N" Then
            g.LCCRLat0 = CDbl(LCCLat0Box.Text)
        Else
            g.LCCRLat0 = -CDbl(LCCLat0Box.Text)
        End If
        If LCCLon0EWBox.Text = "E" Then
            g.LCCRLon0 = CDbl(LCCLon0Box.Text)
        Else
            g.LCCRLon0 = -CDbl(LCCLon0Box.Text)
        End If
        If LCCLat1NSBox.Text = "N" Then
            g.LCCRLat1 = CDbl(LCCLat1Box.Text)
        Else
            g.LCCRLat1 = -CDbl(LCCLat1Box.Text)
        End If
        If LCCLat2NSBox.Text = "N" Then
            g.LCCRLat2 = CDbl(LCCLat2Box.Text)
        Else
            g.LCCRLat2 = -CDbl(LCCLat2Box.Text)
        End If
        g.LCCFEast = CDbl(LCCFalseEastBox.Text)
        g.LCCFNorth = CDbl(LCCFalseNorthBox.Text)

    End Sub
    ''' <summary>
    ''' Applies the same sign rule as CopyLCCParams to the TTM origin; the false easting and
    ''' northing are copied unsigned.
    ''' </summary>
    Private Sub CopyTTMParams(ByRef g As GridSettings)

        If TTMLat0NSBox.Text = "N" Then
            g.TTMRlat0 = CDbl(TTMLat0Box.Text)
        Else
            g.TTMRlat0 = -CDbl(TTMLat0Box.Text)
        End If
        If TTMLon0EWBox.Text = "E" Then
            g.TTMRLon0 = CDbl(TTMLon0Box.Text)
        Else
            g.TTMRLon0 = -CDbl(TTMLon0Box.Text)
        End If
        g.TTMFEast = CDbl(TTMFalseEastBox.Text)
        g.TTMFNorth = CDbl(TTMFalseNorthBox.Text)

    End Sub

    ''' <summary>
    ''' Applies the same sign rule to the PS origin and second latitude.
    ''' </summary>
    Private Sub CopyPSParams(ByRef g As GridSettings)

        If PSLat0NSBox.Text = "N" Then
            g.PSRlat0 = CDbl(PSLat0Box.Text)
        Else
            g.PSRlat0 = -CDbl(PSLat0Box.Text)
        End If

        If PSLon0EWBox.Text = "E" Then
            g.PSRLon0 = CDbl(PSLon0Box.Text)
        Else
            g.PSRLon0 = -CDbl(PSLon0Box.Text)
        End If
        If PSLat1NSBox.Text = "N" Then
            g.PSRLat1 = CDbl(PSLat1Box.Text)
        Else
            g.PSRLat1 = -CDbl(PSLat1Box.Text)
        End If

    End Sub
    ''' <summary>
    ''' Applies the same sign rule to the EM origin latitude and longitude.
    ''' </summary>
    Private Sub CopyEMParams(ByRef g As GridSettings)
        If EMLat0NSBox.Text = "N" Then
            g.EMRLat0 = CDbl(EMLat0Box.Text)
        Else
            g.EMRLat0 = -CDbl(EMLat0Box.Text)
        End If
        If EMLon0EWBox.Text = "E" Then
            g.EMRLon0 = CDbl(EMLon0Box.Text)
        Else
            g.EMRLon0 = -CDbl(EMLon0Box.Text)
        End If

    End Sub

    ''' <summary>
    ''' Applies the same sign rule to the LAZA origin, then copies its false easting and northing.
    ''' </summary>
    Private Sub CopyLAZAParams(ByRef g As GridSettings)

        If LAZALat0NSBox.Text = "N" Then
            g.LAZARLat0 = CDbl(LAZALat0Box.Text)
        Else
            g.LAZARLat0 = -CDbl(LAZALat0Box.Text)
        End If

        If LAZALon0EWBox.Text = "E" Then
            g.LAZARLon0 = CDbl(LAZALon0Box.Text)
        Else
            g.LAZARLon0 = -CDbl(LAZALon0Box.Text)
        End If
        g.LAZAFEast = CDbl(LAZAFalseEastingBox.Text)
        g.LAZAFNorth = CDbl(LAZAFalseNorthingBox.Text)

    End Sub

    ''' <summary>
    ''' Validation must pass before DialogResult is set. Setting DialogResult on a form shown
    ''' modally closes it; otherwise the form stays open after the message.
    ''' </summary>
    Private Sub ButtonOK_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs)
        'First check that all the parameters are present.
        If ParametersCorrect() Then
            If FormChanged() Then
                DialogResult = DialogResult.OK
            Else
                DialogResult = DialogResult.OK
            End If
        End If

    End Sub

    Private Sub ButtonCancel_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs)
        ' Shortcut to Exiting from the form
        Me.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Prompts only when the close reason is UserClosing. No lets the close go ahead without
    ''' copying anything, and Cancel keeps the form open through e.Cancel.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Determine if changes have been made in this form before closing form
        If e.CloseReason = CloseReason.UserClosing Then
            Dim ergs As MsgBoxResult
            ' MsgBox returns Yes, No or Cancel. No matches neither test below, so the close
            ' proceeds.
            ergs = MsgBox("Do you want to save your changes before closing ? ", MsgBoxStyle.YesNoCancel)
            If ergs = MsgBoxResult.Yes Then
                ' Yes saves only when the checks pass and something differs from Grid. Failed checks
                ' keep the form open.
                If ParametersCorrect() Then
                    If FormChanged() Then
                        CopyParamsToGrid(Grid)
                        SaveCmnFile(False)
                    End If
                Else
                    e.Cancel = True
                End If
            ElseIf ergs = MsgBoxResult.Cancel Then
                e.Cancel = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' Hides all seven panels first so that at most the one matching panel is visible afterwards.
    ''' With no selection (-1), every panel stays hidden.
    ''' </summary>
    Private Sub ProjectionTypeList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProjectionTypeList.SelectedIndexChanged
        UTMPanel.Visible = False
        LCCPanel.Visible = False
        TTMPanel.Visible = False
        LAZAPanel.Visible = False
        GeoPanel.Visible = False
        PSPanel.Visible = False
        EMPanel.Visible = False
        Select Case ProjectionTypeList.SelectedIndex
            Case 0
                UTMPanel.Visible = True
            Case 1
                LCCPanel.Visible = True
            Case 2
                GeoPanel.Visible = True
            Case 3
                TTMPanel.Visible = True
            Case 4
                PSPanel.Visible = True
            Case 5
                EMPanel.Visible = True
            Case 6
                LAZAPanel.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' First step of the cascade: lists the distinct datums for the chosen continent. The region
    ''' and code boxes are cleared too, so no entries are left over from the previous continent.
    ''' When exactly one datum results it is selected, and setting SelectedItem raises ElGeBox's
    ''' handler, which fills the regions in turn.
    ''' </summary>
    Private Sub ContinentBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContinentBox.SelectedIndexChanged

        'Clear the subsequent list boxes at this point
        ElGeBox.Items.Clear()
        RegionListBox.Items.Clear()
        DatumCodeBox.Items.Clear()

        Dim i As Integer
        Dim j As Integer
        ' set the starting item
        i = 0
        ' search all items
        j = Grid.DatumInfoList.GetUpperBound(0)
        For i = i To j
            If ContinentBox.SelectedItem = Grid.DatumInfoList(i).Continent Then
                If ElGeBox.FindString(Grid.DatumInfoList(i).DATUM) < 0 Then
                    ElGeBox.Items.Add(Grid.DatumInfoList(i).DATUM)
                End If
            End If
        Next i
        If ElGeBox.Items.Count = 1 Then
            ElGeBox.SelectedItem = ElGeBox.Items(0)
        End If

    End Sub

    ''' <summary>
    ''' Second step: lists distinct regions for the chosen datum, matching on DATUM alone rather
    ''' than on continent. A single region is selected automatically, which triggers the region
    ''' handler.
    ''' </summary>
    Private Sub ElGeBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ElGeBox.SelectedIndexChanged

        RegionListBox.Items.Clear()
        Dim i As Integer
        Dim j As Integer
        ' set the starting item
        i = 0
        ' search all items
        j = Grid.DatumInfoList.GetUpperBound(0)
        For i = i To j
            If ElGeBox.SelectedItem = Grid.DatumInfoList(i).DATUM Then
                If RegionListBox.FindString(Grid.DatumInfoList(i).Region) < 0 Then
                    RegionListBox.Items.Add(Grid.DatumInfoList(i).Region)
                End If
            End If
        Next i
        If RegionListBox.Items.Count = 1 Then
            RegionListBox.SelectedItem = RegionListBox.Items(0)
        End If

    End Sub

    ''' <summary>
    ''' Third step: collects codes for entries that match both the chosen datum and the chosen
    ''' region. A single code is selected automatically, and that sets the DatumCodeBox text that
    ''' FormChanged and CopyParamsToGrid read.
    ''' </summary>
    Private Sub RegionListBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegionListBox.SelectedIndexChanged

        DatumCodeBox.Items.Clear()
        Dim i As Integer
        Dim j As Integer
        ' set the starting item
        i = 0
        ' search all items
        j = Grid.DatumInfoList.GetUpperBound(0)
        For i = i To j
            ' The region is matched under the datum chosen above, as one region can belong to
            ' several datums.
            If ElGeBox.SelectedItem = Grid.DatumInfoList(i).DATUM And RegionListBox.SelectedItem = Grid.DatumInfoList(i).Region Then
                If DatumCodeBox.FindString(Grid.DatumInfoList(i).DATUMCode) < 0 Then
                    DatumCodeBox.Items.Add(Grid.DatumInfoList(i).DATUMCode)
                End If
            End If
        Next i
        If DatumCodeBox.Items.Count = 1 Then
            DatumCodeBox.SelectedItem = DatumCodeBox.Items(0)
        End If
    End Sub

    Private Sub GridFileOpeningButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
#End Region
#Region "Common Grid file"

    ''' <summary>
    ''' The parameter shadows the Grid field, so every line here reads the object passed in. Setting
    ''' ProjectionTypeList.SelectedIndex first raises its SelectedIndexChanged, which shows the
    ''' right panel before its boxes are filled below.
    ''' </summary>
    Private Sub LoadUpParams(ByVal Grid As GridSettings)
        '    Sets all the text boxes on this page.
        ProjectionTypeList.SelectedIndex = GetIndexFrom(Grid.ProjectionType)
        DatumCodeBox.Text = Grid.DatumCode
        XRefBox.Text = Grid.RefX
        YRefBox.Text = Grid.RefY
        NxBox.Text = Grid.NX
        NyBox.Text = Grid.NY
        NzBox.Text = Grid.NZ
        ResolutionBox.Text = Grid.Resolution
        ' GetTimeZoneIndex returns 0 when no list item matches, so an unknown zone selects the
        ' first entry.
        TimeZoneBox.SelectedIndex = GetTimeZoneIndex(Grid.TimeZone)
        CurrentDirectory.Text = ConfigFileCopy.WorkDir


        ' The index just set, not Grid.ProjectionType, chooses the loader. An unrecognised name
        ' has already become index 0 through GetIndexFrom.
        Select Case ProjectionTypeList.SelectedIndex
            Case Is = 0
                LoadUpUTMParams(Grid)
            Case 1
                LoadUpLCCParams(Grid)
            Case 2
                ' No parameters to load at present
            Case 3
                LoadUpTTMParams(Grid)
            Case 4
                LoadUpPSParams(Grid)
            Case 5
                LoadUpEMParams(Grid)
            Case 6
                LoadUpLAZAParams(Grid)
        End Select

    End Sub

    ''' <summary>
    ''' Builds a search key from the hours and half hour, then returns the first list item that
    ''' contains it. The sign is inverted to match GetTimeZoneVal, which negates. Example: 5.5
    ''' differs from its rounded value, giving ":30", and since it is not negative the key is "-"
    ''' plus Utils.TwoDigitString(5) plus ":30".
    ''' </summary>
    Private Function GetTimeZoneIndex(ByVal TimeZone As Double) As Integer

        Dim Index As Integer
        Dim TimeStr As String
        Dim i As Integer
        ' First convert the time zone into a string that can be found in the list of time zones
        If Math.Round(TimeZone) <> TimeZone Then
            TimeStr = ":30"
        Else
            TimeStr = ":00"
        End If
        If TimeZone >= 0 Then
            TimeStr = "-" & Utils.TwoDigitString(CInt(Math.Abs(Math.Truncate(TimeZone)))) & TimeStr
        Else
            TimeStr = "+" & Utils.TwoDigitString(CInt(Math.Abs(Math.Truncate(TimeZone)))) & TimeStr
        End If
        ' Then find it in the list of zones
        For i = 0 To TimeZoneBox.Items.Count - 1
            ' InStr returns a 1-based position, or 0 when absent, so a key found anywhere in an
            ' item counts as a match, and Exit For keeps the first one.
            If InStr(TimeZoneBox.Items(i), TimeStr, CompareMethod.Binary) > 0 Then
                Index = i
                Exit For
            End If

        Next i

        Return Index
    End Function

    ''' <summary>
    ''' Inverse of GetTimeZoneIndex. It takes six characters from position 5 of the item text and
    ''' splits them at ":". It then negates the hours and, when the minutes are above zero, adds
    ''' half an hour with the sign of the hours. Example: a slice of "-05:30" gives -5, negated to
    ''' 5, plus 0.5, returning "5.5"; "+03:00" returns "-3".
    ''' </summary>
    Public Function GetTimeZoneVal(ByVal sTimeZone As String) As String

        Dim sZone As String
        Dim nHours As Double
        Dim nMins As Double

        sZone = Mid(sTimeZone, 5, 6)

        nHours = CDbl((Split(sZone, ":", -1, CompareMethod.Binary)(0)))
        nHours = -1 * nHours

        If CDbl(Split(sZone, ":", -1, CompareMethod.Binary)(1)) > 0 Then
            nMins = 0.5 * Math.Sign(nHours)
        Else
            nMins = 0
        End If

        Return CStr(nHours + nMins)

    End Function

    ''' <summary>
    ''' Inverse of GetProjection. A name that matches no case leaves Index at its default of 0, so
    ''' it loads as UTM.
    ''' </summary>
    Private Function GetIndexFrom(ByVal ProjectionName As String) As Integer

        Dim Index As Integer

        Select Case ProjectionName
            Case "UTM"
                Index = 0
            Case "LCC"
                Index = 1
            Case "GEO"
                Index = 2
            Case "TTM"
                Index = 3
            Case "PS"
                Index = 4
            Case "EM"
                Index = 5
            Case "LAZA"
                Index = 6
        End Select

        Return Index

    End Function

    ''' <summary>
    ''' Writes the zone and hemisphere back as text, the forms that UTMProjChanged and CopyUTMParams
    ''' read.
    ''' </summary>
    Private Sub LoadUpUTMParams(ByVal Grid As GridSettings)

        UTMZoneBox.Text = Grid.UTMZone
        HemisBox.Text = Grid.Hemisphere

    End Sub

#End Region

End Class
