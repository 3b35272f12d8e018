Imports System.IO

''' <summary>
''' Each test starts SharedGrid through Driver, sometimes with a grid.cmn written first. The tests
''' check how fields, panels and lists follow the grid text and the user's choices, and what is
''' written back when saving or exiting.
''' </summary>
Public Class SharedGridTests

    ''' <summary>
    ''' NZ is 2 and three ZFACE lines follow, one per cell face. The face-heights test later reads
    ''' 0, 20 and 50 from them.
    ''' </summary>
    Private Const UtmGrid As String = "-----" & vbCrLf & "GRID(File)" & vbCrLf & "-----" & vbCrLf & " " & vbCrLf & _
        "! IMAP = UTM !" & vbCrLf & "! IUTMZN = 17 !" & vbCrLf & "! LSOHEM = S !" & vbCrLf & "! DATUM = NAS-C !" & vbCrLf & _
        "! XREFKM = 300.5 !" & vbCrLf & "! YREFKM = 4000 !" & vbCrLf & "! NX = 20 !" & vbCrLf & "! NY = 30 !" & vbCrLf & _
        "! NZ = 2 !" & vbCrLf & "! DGRIDKM = 1.5 !" & vbCrLf & "! XBTZ = 5 !" & vbCrLf & "! ZFACE = 0 !" & vbCrLf & _
        "! ZFACE = 20 !" & vbCrLf & "! ZFACE = 50 !" & vbCrLf

    ''' <summary>Starts SharedGrid; with a grid, that is the .cmn that CALPRO.CFG's GRID_PATHNAME names.</summary>
    Private Shared Function Start(Optional ByVal grid As String = Nothing) As Driver
        Return New Driver("SharedGrid", Function(d)
                                            ' The file is written inside the factory, before the
                                            ' form exists, so the form's load already finds it.
                                            If grid IsNot Nothing Then File.WriteAllText(d.InDir("grid.cmn"), grid)
                                            Return New SharedGrid.frmMain()
                                        End Function, "grid.cmn")
    End Function

    ''' <summary>Closes the form as the user does, answering its save question with No.</summary>
    Private Shared Sub Leave(ByVal d As Driver)
        ' Every test that does not exit with Yes ends here, so no edits are saved as its form
        ' closes.
        d.Click("MenuExitFile", "No")
    End Sub

    <Fact>
    Public Sub StartLoadsTheGridOfCalproCfgAndTheDatumContinents()
        Using d = Start(UtmGrid)
            Assert.Equal(d.Dir, d.Text("CurrentDirectory"))
            Assert.True(d.Ctl(Of Panel)("UTMPanel").Visible)
            Assert.Equal({"17", "S", "NAS-C", "300.5", "4000", "20", "30", "2", "1.5"}, _
                {"UTMZoneBox", "HemisBox", "DatumCodeBox", "XRefBox", "YRefBox", "NxBox", "NyBox", "NzBox", "ResolutionBox"}.Select(Function(n) d.Text(n)))
            ' XBTZ = 5 in the grid text is expected to select the UTC-05:00 entry.
            Assert.StartsWith("(UTC-05:00)", d.Text("TimeZoneBox"))
            Assert.Equal({"GLOBAL", "NORTH AMERICA", "SOUTH AMERICA", "EUROPE", "AFRICA", "ASIA", "AUSTRALIA"}, _
                d.Ctl(Of ComboBox)("ContinentBox").Items.Cast(Of String))
            Leave(d)
        End Using
    End Sub

    <Fact>
    Public Sub ImportReadsTheGridOfAControlFile()
        Using d = Start()
            File.WriteAllText(d.InDir("calmet.inp"), "CALMET" & vbCrLf & "-" & vbCrLf & "-" & vbCrLf & _
                "! IMAP = LCC !" & vbCrLf & "! LCCRLAT0 = 40N !" & vbCrLf & "! LCCRLON0 = 97W !" & vbCrLf & _
                "! XORIGKM = -100 !" & vbCrLf & "! YORIGKM = 250 !" & vbCrLf & "! DATUM = NAR-C !" & vbCrLf)
            ' The CALMET file's grid is imported. Values such as 40N are split into a number box
            ' and a hemisphere box.
            d.Click("OpenToolStripMenuItem", d.InDir("calmet.inp"))
            Assert.True(d.Ctl(Of Panel)("LCCPanel").Visible)
            Assert.Equal({"40", "N", "97", "W", "-100", "250", "NAR-C"}, _
                {"LCCLat0Box", "LCCLat0NSBox", "LCCLon0Box", "LCCLon0EWBox", "XRefBox", "YRefBox", "DatumCodeBox"}.Select(Function(n) d.Text(n)))
            ' The title takes the .cmn name from the imported file's base name.
            Assert.Equal("calmet.cmn - Shared Common Information", d.Form.Text)
            Leave(d)
        End Using
    End Sub

    ''' <summary>Each projection's parameters, with southern and western values, saved and read back.</summary>
    <Theory>
    <InlineData(1, "LCCLat0Box=33.5 LCCLat0NSBox=S LCCLon0Box=97 LCCLon0EWBox=W LCCLat1Box=30 LCCLat1NSBox=N LCCLat2Box=60 LCCLat2NSBox=N LCCFalseEastBox=10.5 LCCFalseNorthBox=-20")>
    <InlineData(3, "TTMLat0Box=45 TTMLat0NSBox=S TTMLon0Box=0 TTMLon0EWBox=E TTMFalseEastBox=1 TTMFalseNorthBox=2")>
    <InlineData(4, "PSLat0Box=90 PSLat0NSBox=N PSLon0Box=45 PSLon0EWBox=W PSLat1Box=60 PSLat1NSBox=N")>
    <InlineData(5, "EMLat0Box=10 EMLat0NSBox=S EMLon0Box=120 EMLon0EWBox=E")>
    <InlineData(6, "LAZALat0Box=45 LAZALat0NSBox=S LAZALon0Box=100 LAZALon0EWBox=W LAZAFalseEastingBox=3 LAZAFalseNorthingBox=4")>
    Public Sub ProjectionParametersSaveAndReadBack(ByVal projection As Integer, ByVal boxes As String)
        Using d = Start()
            ' Each "box=value" pair splits into the control name and its text. The query is
            ' deferred and runs again each time it is enumerated below.
            Dim values = boxes.Split(" "c).Select(Function(b) b.Split("="c))
            d.Ctl(Of ComboBox)("ProjectionTypeList").SelectedIndex = projection
            For Each v In values
                d.SetText(v(0), v(1))
            Next
            d.SetText("DatumCodeBox", "WGS-84")
            d.Ctl(Of ComboBox)("TimeZoneBox").SelectedIndex = 22
            ' The save name matches the grid file that Start registers, so the restart below reads
            ' it back.
            d.Click("MenuSaveAsFile", d.InDir("grid.cmn"))
            Assert.Equal("grid.cmn - Shared Common Information", d.Form.Text)

            ' A new start loads the grid file that CALPRO.CFG names.
            d.Restart()
            Assert.Equal(projection, d.Ctl(Of ComboBox)("ProjectionTypeList").SelectedIndex)
            ' Each box must show exactly the text typed before the save, compared in the order of
            ' the pairs.
            Assert.Equal(values.Select(Function(v) v(1)), values.Select(Function(v) d.Text(v(0))))
            Assert.Equal(22, d.Ctl(Of ComboBox)("TimeZoneBox").SelectedIndex)
            ' The UTM zone box is not used by this projection: left empty, Exit's Yes still saves.
            d.SetText("UTMZoneBox", "")
            d.SetText("NxBox", "7")
            ' Yes saves the on-screen edit to grid.cmn before closing, even with the UTM zone box
            ' empty.
            d.Click("MenuExitFile", "Yes")
            Assert.True(d.Form.IsDisposed)
            Assert.Contains("! NX = 7 ", File.ReadAllText(d.InDir("grid.cmn")))
        End Using
    End Sub

    <Fact>
    Public Sub ExitWithYesSavesTheEditsOnScreen()
        Using d = Start(UtmGrid)
            d.SetText("NxBox", "99")
            ' The new NX value comes from the box alone, with no explicit save before Exit.
            d.Click("MenuExitFile", "Yes")
            Assert.True(d.Form.IsDisposed)
            Assert.Contains("! NX = 99 ", File.ReadAllText(d.InDir("grid.cmn")))
        End Using
    End Sub

    <Fact>
    Public Sub BrowseWorkingFolderWritesItToCalproCfg()
        Using d = Start()
            Dim work As String = d.InDir("work")
            Directory.CreateDirectory(work)
            d.Browse("BrowseFolder", "CurrentDirectory", work)
            ' Browsing writes CALPRO.CFG at once, with no save or exit first.
            Assert.Contains("WorkDir = " & work, File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CALPRO.CFG")))
            Leave(d)
        End Using
    End Sub

    <Fact>
    Public Sub GridTypeProjectionPanelsAndHemispheres()
        Using d = Start()
            d.Ctl(Of RadioButton)("OtherGridTypeButton").Checked = True
            ' Panel2 stays visible for both non-CALMET grid types and hides again for the CALMET
            ' type.
            Assert.True(d.Ctl(Of Panel)("Panel2").Visible)
            d.Ctl(Of RadioButton)("PolarGridTypeRadioButton").Checked = True
            Assert.True(d.Ctl(Of Control)("PolarGridPanel").Visible)
            Assert.False(d.Ctl(Of Control)("CartesianGridPanel").Visible)
            d.Ctl(Of RadioButton)("CalmetGridTypeRadioButton").Checked = True
            Assert.False(d.Ctl(Of Panel)("Panel2").Visible)

            Dim panels = {"UTMPanel", "LCCPanel", "GeoPanel", "TTMPanel", "PSPanel", "EMPanel", "LAZAPanel"}
            For i = 0 To 6
                ' Index i of the projection list pairs with panels(i), and exactly that one panel
                ' must be visible.
                d.Ctl(Of ComboBox)("ProjectionTypeList").SelectedIndex = i
                Assert.Equal({panels(i)}, panels.Where(Function(p) d.Ctl(Of Panel)(p).Visible))
            Next

            ' A minus sign typed in an angle box moves into its hemisphere list.
            d.SetText("LAZALat0Box", "-45")
            ' Leaving the box moves the sign into the hemisphere list, giving 45 and S.
            d.LoseFocus("LAZALat0Box")
            Assert.Equal({"45", "S"}, {d.Text("LAZALat0Box"), d.Text("LAZALat0NSBox")})
            d.SetText("LAZALat0Box", "-45")
            ' The same entry with S already set turns the hemisphere back to N.
            d.LoseFocus("LAZALat0Box")
            Assert.Equal("N", d.Text("LAZALat0NSBox"))
            Leave(d)
        End Using
    End Sub

    <Fact>
    Public Sub DatumCascadeLeadsToTheCode()
        Using d = Start()
            ' Choosing a continent fills the ellipsoid list. Choosing an ellipsoid then selects
            ' its region and fills the datum code.
            d.Ctl(Of ComboBox)("ContinentBox").SelectedItem = "NORTH AMERICA"
            Dim ellipsoids = d.Ctl(Of ComboBox)("ElGeBox")
            Assert.Equal({"North American 1927", "North American 1983"}, ellipsoids.Items.Cast(Of String))
            ellipsoids.SelectedItem = "North American 1983"
            Assert.Equal("Alaska, Canada, CONUS, Central America, Mexico", d.Ctl(Of ListBox)("RegionListBox").SelectedItem)
            Assert.Equal("NAR-C", d.Text("DatumCodeBox"))
            ' Both global datums share their region; each lists its own code alone.
            d.Ctl(Of ComboBox)("ContinentBox").SelectedItem = "GLOBAL"
            ellipsoids.SelectedItem = "World Geodetic System 1972"
            Assert.Equal({"WGS-72"}, d.Ctl(Of ComboBox)("DatumCodeBox").Items.Cast(Of String))
            Leave(d)
        End Using
    End Sub

    <Fact>
    Public Sub CellFaceHeightsAreEditedAndSaved()
        Using d = Start(UtmGrid)
            ' Leaving the layers box with the same number keeps the heights loaded.
            d.LoseFocus("NzBox")
            d.Click("FaceHeightsButton")
            Dim heights = Application.OpenForms.OfType(Of SharedGrid.frmLayersheight).Single()
            Dim table = CType(heights.Controls("LayersHeightTable"), DataGridView)
            Assert.Equal({0.0, 20.0, 50.0}, table.Rows.Cast(Of DataGridViewRow).Select(Function(r) CDbl(r.Cells(0).Value)))
            ' The top face changes from 50 to 60, while the unchanged 20 must still be saved.
            table(0, 2).Value = "60"
            CType(heights.Controls("ButtonOK"), Button).PerformClick()
            ' MenuSaveFile is given no answers because the form already has grid.cmn as its file
            ' name.
            d.Click("MenuSaveFile")
            Dim saved As String = File.ReadAllText(d.InDir("grid.cmn"))
            Assert.Contains("! ZFACE = 20 !", saved)
            Assert.Contains("! ZFACE = 60 !", saved)
            Leave(d)
        End Using
    End Sub
End Class
