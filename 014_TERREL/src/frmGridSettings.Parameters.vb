' Runs a grid-settings dialog. It shows a grid's reference point, size, resolution, datum code and
' projection parameters in text boxes, lets the user edit them, and writes them back into the
' AppParamsInfo held in AppParamsInfoCopy. Values come in through GetParametersFrom and
' LoadUpParams, which split each signed latitude or longitude into a magnitude box and a
' hemisphere letter. They go out through CopyParametersTo, which rebuilds the signed values, and
' FormChanged compares the boxes with the stored values so that nothing is copied when nothing
' changed. The projection list index, 0 to 6, is the key shared by GetProjection, GetIndexFrom,
' CopyProjectionParams, LoadUpParams and the panel switcher, while the continent, datum and region
' lists cascade from Grid.DatumInfoList to narrow the datum code. The constructor must set Grid
' before GetParametersFrom runs, and sequential mode swaps OK and Cancel for Next and Previous.
Partial Public Class frmGridSettings
   Inherits System.Windows.Forms.Form

   Public Sub New(ByVal Form As frmMain, ByVal p As AppParamsInfo, ByVal SequentialMode As Boolean)

      ' This call is required by the Windows Form Designer.
      InitializeComponent()

      ' Grid is the settings object that GetParametersFrom, the file button and every datum-list
      ' handler read from or load into; it is taken from p rather than built here.
      Grid = p.Grid

      Dim datumcounter As Integer
      ' Adds each continent once. FindString matches an item that begins with the text, ignoring
      ' case, so a continent is skipped when a listed item already starts with it.
      For datumcounter = 0 To Grid.DatumInfoList.GetUpperBound(0)
         If ContinentBox.FindString(Grid.DatumInfoList(datumcounter).Continent) < 0 Then
            ContinentBox.Items.Add(Grid.DatumInfoList(datumcounter).Continent)
         End If
      Next datumcounter

      ' Sequential mode shows Next and Previous and keeps the calling form in PrevFormCopy;
      ' otherwise OK and Cancel are shown.
      If SequentialMode Then
         ButtonNext.Visible = True
         ButtonPrevious.Visible = True
         PrevFormCopy = Form
      Else
         ButtonCancel.Visible = True
         ButtonOK.Visible = True
      End If

      ' AppParamsInfoCopy is both the target that every CopyParametersTo call writes to and the
      ' baseline that FormChanged compares against.
      AppParamsInfoCopy = p

   End Sub

   Public Sub GetParametersFrom(ByVal p As AppParamsInfo)

      ' With no grid loaded yet, the first *.cmn file that Dir finds in the working directory is
      ' read; Dir returns an empty string when nothing matches.
      If Not p.IsGridLoaded Then

         Dim file As String = Dir(p.WorkingDirectory + "\*.cmn")
         If file <> "" Then
            ' we have a file here 
            file = p.WorkingDirectory & "\" & file
            ' Records whether the read worked; the boxes are filled from Grid on the next line
            ' either way.
            p.IsGridLoaded = Grid.Read(file)

            LoadUpParams(Grid)
         Else
            ' this is the default
            Me.ProjectionTypeList.SelectedIndex = 0
         End If

      Else
         LoadUpParams(Grid)
      End If

      ' Set grid Type
      If p.GridType = 1 Then
         ' GridType 1 checks the Calmet button. Any other value checks OtherGridTypeButton, and 2
         ' or 3 also picks Cartesian or Polar, so a value such as 4 leaves both sub-buttons as
         ' they were.
         CalmetGridTypeRadioButton.Checked = True
      Else
         OtherGridTypeButton.Checked = True
         If p.GridType = 2 Then CartesianGridTypeRadioButton.Checked = True
         If p.GridType = 3 Then PolarGridTypeRadioButton.Checked = True
      End If

   End Sub

   ''' <summary>
   ''' Compares every field with AppParamsInfoCopy. And binds tighter than Or, so each radio test
   ''' pairs with its own GridType. Only the selected projection's boxes are converted: the others
   ''' are not saved, and may hold no number. CDbl/CLng on empty or non-numeric text throws
   ''' InvalidCastException.
   ''' </summary>
   Private Function FormChanged() As Boolean
      FormChanged = False

      ' The projection index tests follow GetProjection's numbering (0 UTM, 1 LCC, 3 TTM, 4 PS, 5
      ' EM, 6 LAZA); index 2, GEO, has no fields of its own, so for it only the shared fields
      ' decide.
      If CalmetGridTypeRadioButton.Checked And AppParamsInfoCopy.GridType <> 1 Or _
         CartesianGridTypeRadioButton.Checked And AppParamsInfoCopy.GridType <> 2 Or _
         PolarGridTypeRadioButton.Checked And AppParamsInfoCopy.GridType <> 3 Or _
         CDbl(XRefBox.Text) <> AppParamsInfoCopy.Grid.RefX Or _
         CDbl(YRefBox.Text) <> AppParamsInfoCopy.Grid.RefY Or _
         CLng(NxBox.Text) <> AppParamsInfoCopy.Grid.NX Or _
         CLng(NyBox.Text) <> AppParamsInfoCopy.Grid.NY Or _
         CDbl(ResolutionBox.Text) <> AppParamsInfoCopy.Grid.Resolution Or _
         DatumCodeBox.Text <> AppParamsInfoCopy.Grid.DatumCode Or _
         ProjectionTypeList.SelectedItem <> AppParamsInfoCopy.Grid.ProjectionType Or _
         (ProjectionTypeList.SelectedIndex = 1 AndAlso LCCProjChanged()) Or _
         (ProjectionTypeList.SelectedIndex = 5 AndAlso EMProjChanged()) Or _
         (ProjectionTypeList.SelectedIndex = 3 AndAlso TTMProjChanged()) Or _
         (ProjectionTypeList.SelectedIndex = 4 AndAlso PSProjChanged()) Or _
         (ProjectionTypeList.SelectedIndex = 0 AndAlso UTMProjChanged()) Or _
         (ProjectionTypeList.SelectedIndex = 6 AndAlso LAZAProjChanged()) Then
         FormChanged = True
      End If
   End Function

   Private Function LCCProjChanged() As Boolean
      ' Each signed value is compared exactly with the stored double, so any difference in the
      ' number counts as a change. False easting and northing are plain numbers with no hemisphere
      ' box.
      If ConvLatLonToSignedDbl(LCCLat0Box, LCCLat0NSBox) <> AppParamsInfoCopy.Grid.LCCRLat0 Or _
        ConvLatLonToSignedDbl(LCCLat1Box, LCCLat1NSBox) <> AppParamsInfoCopy.Grid.LCCRLat1 Or _
        ConvLatLonToSignedDbl(LCCLat2Box, LCCLat2NSBox) <> AppParamsInfoCopy.Grid.LCCRLat2 Or _
        ConvLatLonToSignedDbl(LCCLon0Box, LCCLon0EWBox) <> AppParamsInfoCopy.Grid.LCCRLon0 Or _
        CDbl(LCCFalseEastBox.Text) <> AppParamsInfoCopy.Grid.LCCFEast Or _
        CDbl(LCCFalseNorthBox.Text) <> AppParamsInfoCopy.Grid.LCCFNorth Then
         LCCProjChanged = True
      Else
         LCCProjChanged = False
      End If

   End Function

   Private Function TTMProjChanged() As Boolean

      ' Besides the origin and false offsets, TTM also compares its scale factor; CDbl on an empty
      ' box throws.
      If ConvLatLonToSignedDbl(TTMLat0Box, TTMLat0NSBox) <> AppParamsInfoCopy.Grid.TTMRlat0 Or _
        ConvLatLonToSignedDbl(TTMLon0Box, TTMLon0EWBox) <> AppParamsInfoCopy.Grid.TTMRLon0 Or _
        CDbl(TTMFalseEastBox.Text) <> AppParamsInfoCopy.Grid.TTMFEast Or _
        CDbl(TTMFalseNorthBox.Text) <> AppParamsInfoCopy.Grid.TTMFNorth Or _
        CDbl(TTMScalingFactorBox.Text) <> AppParamsInfoCopy.Grid.TTMTMSCALE Then
         TTMProjChanged = True
      Else
         TTMProjChanged = False
      End If
   End Function

   Private Function LAZAProjChanged() As Boolean

      If ConvLatLonToSignedDbl(LAZALat0Box, LAZALat0NSBox) <> AppParamsInfoCopy.Grid.LAZARLat0 Or _
        ConvLatLonToSignedDbl(LAZALon0Box, LAZALon0EWBox) <> AppParamsInfoCopy.Grid.LAZARLon0 Or _
        CDbl(LAZAFalseEastingBox.Text) <> AppParamsInfoCopy.Grid.LAZAFEast Or _
        CDbl(LAZAFalseNorthingBox.Text) <> AppParamsInfoCopy.Grid.LAZAFNorth Then
         LAZAProjChanged = True
      Else
         LAZAProjChanged = False
      End If
   End Function

   Private Function EMProjChanged() As Boolean

      ' EM has only an origin latitude and longitude, with no false easting or northing to
      ' compare.
      If ConvLatLonToSignedDbl(EMLat0Box, EMLat0NSBox) <> AppParamsInfoCopy.Grid.EMRLat0 Or _
         ConvLatLonToSignedDbl(EMLon0Box, EMLon0EWBox) <> AppParamsInfoCopy.Grid.EMRLon0 Then
         EMProjChanged = True
      Else
         EMProjChanged = False
      End If

   End Function

   Private Function PSProjChanged() As Boolean

      ' PS compares two latitudes and one longitude, each through its hemisphere box.
      If ConvLatLonToSignedDbl(PSLat0Box, PSLat0NSBox) <> AppParamsInfoCopy.Grid.PSRlat0 Or _
          ConvLatLonToSignedDbl(PSLon0Box, PSLon0EWBox) <> AppParamsInfoCopy.Grid.PSRLon0 Or _
          ConvLatLonToSignedDbl(PSLat1Box, PSLat1NSBox) <> AppParamsInfoCopy.Grid.PSRLat1 Then
         PSProjChanged = True
      Else
         PSProjChanged = False
      End If
   End Function

   Private Function UTMProjChanged() As Boolean

      ' The zone is compared as an integer, so "07" and "7" are equal, and CInt rounds fractional
      ' text to a whole number. The hemisphere is compared through the selected item.
      If CInt(UTMZoneBox.Text) <> AppParamsInfoCopy.Grid.UTMZone Or _
         HemisBox.SelectedItem <> AppParamsInfoCopy.Grid.Hemisphere Then
         UTMProjChanged = True
      Else
         UTMProjChanged = False
      End If

   End Function

   Private Function ParametersCorrect() As Boolean

      ParametersCorrect = True
      ' With ErrorCheckerEnabled unchecked, every check is skipped and the values are accepted as
      ' they are.
      If Not ErrorCheckerEnabled.Checked Then
         ParametersCorrect = True
         Exit Function
      End If

      ' The only check is that the datum code is not empty or only spaces; the message box uses
      ' AppName as its title.
      If Trim(DatumCodeBox.Text) = "" Then
         MessageBox.Show("Please enter a DATUM code", AppName, MessageBoxButtons.OK)
         ParametersCorrect = False
         Exit Function
      End If

      ParametersCorrect = True

   End Function

   Private Sub CopyParametersTo(ByRef p As AppParamsInfo)

      ' grid type stuff
      If CalmetGridTypeRadioButton.Checked Then
         p.GridType = 1
      Else
         ' A grid type is written only for a checked radio button; if none of the three is
         ' checked, GridType keeps its previous value.
         If CartesianGridTypeRadioButton.Checked Then p.GridType = 2
         If PolarGridTypeRadioButton.Checked Then p.GridType = 3
      End If

      ' grid stuff
      CopyParamsToGrid(p.Grid)
      ' Marks the grid as loaded, so a later GetParametersFrom loads the boxes from Grid instead
      ' of searching for a .cmn file.
      p.IsGridLoaded = True
      ' It is only called when the form has changed, so the main form asks to save.
      p.ParamsEdited = True
   End Sub

   Private Sub CopyParamsToGrid(ByRef g As GridSettings)

      ' Box text is assigned straight to each field through implicit conversion; text that does
      ' not convert throws InvalidCastException before the later fields are set.
      g.RefX = XRefBox.Text
      g.RefY = YRefBox.Text
      g.NX = NxBox.Text
      g.NY = NyBox.Text
      g.Resolution = ResolutionBox.Text
      ' The projection name and its parameters come from the same index; parameters belonging to
      ' other projections keep their old values in g.
      g.ProjectionType = GetProjection(ProjectionTypeList.SelectedIndex)
      CopyProjectionParams(g, ProjectionTypeList.SelectedIndex)

      g.DatumCode = DatumCodeBox.Text

   End Sub

   Private Function GetProjection(ByVal ProjIndex As Integer) As String

      ' Maps the list index to the projection name stored in GridSettings, the inverse of
      ' GetIndexFrom. An index outside 0 to 6, such as -1 with nothing selected, falls through and
      ' returns Nothing.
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

   Private Sub CopyProjectionParams(ByRef g As GridSettings, ByVal ProjIndex As Integer)

      ' Index 2 (GEO) copies nothing, and neither does an index outside 0 to 6.
      Select Case ProjIndex
         Case 0
            CopyUTMParams(g)
         Case 1
            CopyLCCParams(g)
         Case 2
            ' nothing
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

      g.UTMZone = UTMZoneBox.Text
      ' The hemisphere is taken from the box text, not from the selected item that UTMProjChanged
      ' compares.
      g.Hemisphere = HemisBox.Text

   End Sub

   Private Sub CopyLCCParams(ByRef g As GridSettings)

      ' The hemisphere letter sets the sign: "N" keeps the value, and any other text, blank
      ' included, negates it. For example, 30 with S gives -30, and at the longitude below, 100
      ' with W gives -100.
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

      ' False easting and northing carry their own sign and take no hemisphere letter.
      g.LCCFEast = CDbl(LCCFalseEastBox.Text)
      g.LCCFNorth = CDbl(LCCFalseNorthBox.Text)

   End Sub

   Private Sub CopyTTMParams(ByRef g As GridSettings)

      ' Same sign rule as CopyLCCParams: only "N" or "E" keeps a value positive.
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
      ' The scale factor is copied as typed, with no sign handling.
      g.TTMTMSCALE = CDbl(TTMScalingFactorBox.Text)

   End Sub

   Private Sub CopyPSParams(ByRef g As GridSettings)
      ' Same sign rule for both PS latitudes and the longitude.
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

   Private Sub CopyLAZAParams(ByRef g As GridSettings)

      ' Same sign rule; LAZA then copies its false easting and northing as plain numbers.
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

   Private Sub ButtonOK_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) Handles ButtonOK.Click

      ' A failed check leaves the dialog open with nothing copied.
      If Not ParametersCorrect() Then Exit Sub

      ' Both branches end with OK, and setting DialogResult on a modal form closes it. Only a
      ' changed form is copied, so ParamsEdited is set only then.
      If FormChanged() Then
         CopyParametersTo(AppParamsInfoCopy)
         DialogResult = DialogResult.OK
      Else
         DialogResult = DialogResult.OK
      End If

   End Sub

   Private Sub ButtonCancel_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) Handles ButtonCancel.Click

      ' Cancel closes without copying anything into AppParamsInfoCopy.
      DialogResult = DialogResult.Cancel

   End Sub

   Private Sub ButtonPrevious_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) Handles ButtonPrevious.Click

      If Not ParametersCorrect() Then Exit Sub

      ' Edits are copied before the result is set to Cancel, so going back keeps them.
      If FormChanged() Then
         CopyParametersTo(AppParamsInfoCopy)
         DialogResult = DialogResult.Cancel
      Else
         DialogResult = DialogResult.Cancel
      End If

      ' OK, we're off to the previous form
      frmMain.Show()

   End Sub

   Private Sub ButtonNext_Click(ByVal sender As System.Object, _
                             ByVal e As System.EventArgs) Handles ButtonNext.Click
      ' ChangeMade is True on both branches, so the next form always opens once the check passes.
      Dim ChangeMade As Boolean = True
      If Not ParametersCorrect() Then Exit Sub

      If FormChanged() Then
         CopyParametersTo(AppParamsInfoCopy)
         ChangeMade = True
      Else
         ChangeMade = True
      End If

      If ChangeMade Then
         ' This form hides while the next form, given this form, the same AppParamsInfoCopy and
         ' True, is filled by GetParametersFrom and shown modally. It is disposed once ShowDialog
         ' returns.
         Me.Hide()
         NextFormCopy = New frmInputDataFiles(Me, AppParamsInfoCopy, True)
         NextFormCopy.GetParametersFrom(AppParamsInfoCopy)
         NextFormCopy.ShowDialog(Me)

         NextFormCopy.Dispose()
      End If

   End Sub

   Private Sub frmgridSettings_FormClosing(ByVal sender As Object, _
 ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

      ' Only closes started by the user, such as the title-bar close button, ask the question;
      ' every other close reason passes straight through.
      If e.CloseReason <> CloseReason.UserClosing Then Exit Sub

      ' Yes saves only when the check passes and something changed, No closes without copying, and
      ' Cancel keeps the form open.
      Select Case MsgBox("Do you want to save your changes before closing ? ", MsgBoxStyle.YesNoCancel)
         Case MsgBoxResult.Yes
            ' If the check fails, the form stays open, without copying.
            If Not ParametersCorrect() Then
               e.Cancel = True
               Exit Sub
            End If
            If FormChanged() Then
               CopyParametersTo(AppParamsInfoCopy)
            End If

         Case MsgBoxResult.Cancel
            e.Cancel = True
      End Select

   End Sub

   Private Sub ProjectionTypeList_SelectedIndexChanged(ByVal sender As System.Object, _
                                                   ByVal e As System.EventArgs) _
                                                   Handles ProjectionTypeList.SelectedIndexChanged

      ' Every panel is hidden first so that at most one stays visible; an index outside 0 to 6,
      ' such as -1, leaves none shown.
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

   Private Sub ContinentBox_SelectedIndexChanged(ByVal sender As System.Object, _
                                               ByVal e As System.EventArgs) _
                                                Handles ContinentBox.SelectedIndexChanged

      ' A new continent clears the datum, region and datum-code lists below it, so none of them
      ' keeps entries from the old continent.
      ElGeBox.Items.Clear()
      RegionListBox.Items.Clear()
      DatumCodeBox.Items.Clear()

      Dim datumCounter As Integer
      For datumCounter = 0 To Grid.DatumInfoList.GetUpperBound(0)
         If ContinentBox.SelectedItem = Grid.DatumInfoList(datumCounter).Continent Then
            If ElGeBox.FindString(Grid.DatumInfoList(datumCounter).DATUM) < 0 Then ElGeBox.Items.Add(Grid.DatumInfoList(datumCounter).DATUM)
         End If
      Next datumCounter

      ' A single match is selected automatically, which raises ElGeBox_SelectedIndexChanged and
      ' carries on down the cascade. A continent with one datum that has one region ends with its
      ' one datum code selected.
      If ElGeBox.Items.Count = 1 Then
         ElGeBox.SelectedItem = ElGeBox.Items(0)
      End If

   End Sub

   Private Sub ElGeBox_SelectedIndexChanged(ByVal sender As System.Object, _
                                           ByVal e As System.EventArgs) _
                                            Handles ElGeBox.SelectedIndexChanged

      ' Only the region list is rebuilt here; DatumCodeBox keeps its entries until a region is
      ' chosen.
      RegionListBox.Items.Clear()

      Dim datumCounter As Integer
      For datumCounter = 0 To Grid.DatumInfoList.GetUpperBound(0)
         If ElGeBox.SelectedItem = Grid.DatumInfoList(datumCounter).DATUM Then
            If RegionListBox.FindString(Grid.DatumInfoList(datumCounter).Region) < 0 Then _
               RegionListBox.Items.Add(Grid.DatumInfoList(datumCounter).Region)
         End If
      Next datumCounter

      If RegionListBox.Items.Count = 1 Then
         RegionListBox.SelectedItem = RegionListBox.Items(0)
      End If

   End Sub

   Private Sub RegionListBox_SelectedIndexChanged(ByVal sender As System.Object, _
                                                  ByVal e As System.EventArgs) _
                                                    Handles RegionListBox.SelectedIndexChanged

      DatumCodeBox.Items.Clear()

      Dim datumCounter As Integer
      For datumCounter = 0 To Grid.DatumInfoList.GetUpperBound(0)
         ' The region is matched under the datum chosen above, as one region can belong to
         ' several datums.
         If ElGeBox.SelectedItem = Grid.DatumInfoList(datumCounter).DATUM And _
            RegionListBox.SelectedItem = Grid.DatumInfoList(datumCounter).Region Then
            If DatumCodeBox.FindString(Grid.DatumInfoList(datumCounter).DATUMCode) < 0 Then _
               DatumCodeBox.Items.Add(Grid.DatumInfoList(datumCounter).DATUMCode)
         End If
      Next datumCounter

      ' Selecting the single code also sets DatumCodeBox.Text, the value ParametersCorrect checks
      ' and CopyParamsToGrid stores.
      If DatumCodeBox.Items.Count = 1 Then
         DatumCodeBox.SelectedItem = DatumCodeBox.Items(0)
      End If

   End Sub

   Private Sub GridFileOpeningButton_Click(ByVal sender As System.Object, _
                                           ByVal e As System.EventArgs) Handles GridFileOpeningButton.Click

      Dim FileOpener As New System.Windows.Forms.OpenFileDialog()

      ' Set initial file search parameters
      FileOpener.FilterIndex = 1
      FileOpener.RestoreDirectory = True
      ' FilterIndex 1 offers .cmn grids first, then .inp control files; whichever is picked goes
      ' to Grid.Read. RestoreDirectory puts the current directory back after the dialog.
      FileOpener.Filter = "Grid (*.cmn)|*.cmn|Control file (*.inp)|*.inp|All (*.*)|*.*"
      FileOpener.InitialDirectory = AppParamsInfoCopy.WorkingDirectory
      FileOpener.Title = "Choose a grid parameters File or a control file to extract data from"

      If FileOpener.ShowDialog() <> DialogResult.OK Then Exit Sub

      ' try to read the file into the datastructure
      If Not Grid.Read(FileOpener.FileName) Then Exit Sub
      ' A failed read has already returned and left every box as it was; a good read refreshes all
      ' of them from Grid.
      LoadUpParams(Grid)
   End Sub

   Private Sub LoadUpParams(ByVal Grid As GridSettings)

      ' Setting the index first shows the matching panel through
      ' ProjectionTypeList_SelectedIndexChanged. An unknown name makes GetIndexFrom return 0, so
      ' "XYZ" loads as UTM; GEO, index 2, has no loader below.
      ProjectionTypeList.SelectedIndex = GetIndexFrom(Grid.ProjectionType)

      ' Numeric fields are shown through implicit conversion to text.
      DatumCodeBox.Text = Grid.DatumCode
      XRefBox.Text = Grid.RefX
      YRefBox.Text = Grid.RefY
      NxBox.Text = Grid.NX
      NyBox.Text = Grid.NY
      ResolutionBox.Text = Grid.Resolution

      ' now set up cartesian grid parameters
      Select Case ProjectionTypeList.SelectedIndex
         Case 0
            LoadUpUTMParams(Grid)
         Case 1
            LoadUpLCCParams(Grid)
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

   Private Function GetIndexFrom(ByVal ProjectionName As String) As Integer

      ' A name that is not listed falls through and returns 0, the Integer default, which the list
      ' treats as UTM.
      Select Case ProjectionName
         Case "UTM"
            Return (0)
         Case "LCC"
            Return (1)
         Case "GEO"
            Return (2)
         Case "TTM"
            Return (3)
         Case "PS"
            Return (4)
         Case "EM"
            Return (5)
         Case "LAZA"
            Return (6)
      End Select

   End Function

   Private Sub LoadUpUTMParams(ByVal Grid As GridSettings)
      ' Zone and hemisphere are written straight into the box text, with no sign handling.
      UTMZoneBox.Text = Grid.UTMZone
      HemisBox.Text = Grid.Hemisphere
   End Sub

   Private Sub LoadUpLCCParams(ByVal Grid As GridSettings)

      ' Each signed value is split into a magnitude and a letter, and zero counts as N or E. For
      ' example, -33.5 shows as 33.5 with S, and CopyLCCParams turns that back into -33.5.
      If Grid.LCCRLat0 >= 0.0# Then
         LCCLat0Box.Text = Grid.LCCRLat0
         LCCLat0NSBox.Text = "N"
      Else
         LCCLat0Box.Text = Math.Abs(Grid.LCCRLat0)
         LCCLat0NSBox.Text = "S"
      End If

      If Grid.LCCRLon0 >= 0.0# Then
         LCCLon0Box.Text = Grid.LCCRLon0
         LCCLon0EWBox.Text = "E"
      Else
         LCCLon0Box.Text = Math.Abs(Grid.LCCRLon0)
         LCCLon0EWBox.Text = "W"
      End If

      If Grid.LCCRLat1 >= 0.0# Then
         LCCLat1Box.Text = Grid.LCCRLat1
         LCCLat1NSBox.Text = "N"
      Else
         LCCLat1Box.Text = Math.Abs(Grid.LCCRLat1)
         LCCLat1NSBox.Text = "S"
      End If

      If Grid.LCCRLat2 >= 0.0# Then
         LCCLat2Box.Text = Grid.LCCRLat2
         LCCLat2NSBox.Text = "N"
      Else
         LCCLat2Box.Text = Math.Abs(Grid.LCCRLat2)
         LCCLat2NSBox.Text = "S"
      End If

      LCCFalseEastBox.Text = Grid.LCCFEast
      LCCFalseNorthBox.Text = Grid.LCCFNorth

   End Sub

   Private Sub LoadUpTTMParams(ByVal Grid As GridSettings)

      ' Same split as LoadUpLCCParams, so a TTM origin longitude of -15 shows as 15 with W.
      If Grid.TTMRlat0 >= 0.0# Then
         TTMLat0Box.Text = Grid.TTMRlat0
         TTMLat0NSBox.Text = "N"
      Else
         TTMLat0Box.Text = Math.Abs(Grid.TTMRlat0)
         TTMLat0NSBox.Text = "S"
      End If

      If Grid.TTMRLon0 >= 0.0# Then
         TTMLon0Box.Text = Grid.TTMRLon0
         TTMLon0EWBox.Text = "E"
      Else
         TTMLon0Box.Text = Math.Abs(Grid.TTMRLon0)
         TTMLon0EWBox.Text = "W"
      End If

      TTMFalseEastBox.Text = Grid.TTMFEast
      TTMFalseNorthBox.Text = Grid.TTMFNorth
      ' The scale factor is shown as stored, with no hemisphere letter.
      TTMScalingFactorBox.Text = Grid.TTMTMSCALE
   End Sub

End Class
