Imports System.IO

''' <summary>
''' The jobs that work on the map alone, run from the window on the shipped data.
''' </summary>
Public Class MapTests

    ''' <summary>
    ''' The width of the current view in map units. The zoom steps below are compared as ratios of
    ''' this value.
    ''' </summary>
    Private Shared Function Width(ByVal frm As map_app.main) As Double
        Return frm.AxMap1.Extents.xMax - frm.AxMap1.Extents.xMin
    End Function

    <Fact>
    Public Sub ZoomInZoomOutPanAndFullExtent()
        Using frm = Window.Open()
            Dim full As Double = Width(frm)
            frm.btnZoomIn.PerformClick()
            ' In zoom-in mode, a drag that starts and ends on one point acts as a click. It
            ' shrinks the width to 0.7 of full and centres the view on the clicked longitude.
            Window.Drag(frm, -97.5, 35.5, -97.5, 35.5)
            Assert.Equal(full * 0.7, Width(frm), 6)
            Assert.Equal(-97.5, Window.Centre(frm).X, 1)

            frm.btnPan.PerformClick()
            ' Panning follows the cursor. Dragging 1 degree east moves the centre 1 degree west,
            ' from -97.5 to -98.5.
            Window.Drag(frm, -97.5, 35.5, -96.5, 35.5)
            Assert.Equal(-98.5, Window.Centre(frm).X, 1)

            frm.btnZoomOut.PerformClick()
            ' Zooming out is expected to undo one zoom-in step: full times 0.7, divided by 0.7,
            ' gives full width again, checked to 6 places.
            Window.Drag(frm, -98.5, 35.5, -98.5, 35.5)
            Assert.Equal(full, Width(frm), 6)

            ' The menu item sets the same cursor mode as the toolbar button.
            frm.ZoomInToolStripMenuItem.PerformClick()
            Assert.Equal(MapWinGIS.tkCursorMode.cmZoomIn, frm.AxMap1.CursorMode)

            frm.btnFullExtents.PerformClick()
            ' Texas reaches furthest south, Nebraska furthest north.
            Assert.True(frm.AxMap1.Extents.yMin <= 26.0 And frm.AxMap1.Extents.yMax >= 43.0)
        End Using
    End Sub

    <Fact>
    Public Sub LayerBoxesShowAndHideTheLayers()
        Using frm = Window.Open()
            ' Each of these four layers starts hidden, so one click on its box must show it.
            ' Cities start shown, so the click on their box must hide them.
            For Each pair In {Tuple.Create(frm.chkCounties, frm.MapPrefs.hndCounties), Tuple.Create(frm.chkRoads, frm.MapPrefs.hndRoads), Tuple.Create(frm.chkRivers, frm.MapPrefs.hndRivers), Tuple.Create(frm.chkLakes, frm.MapPrefs.hndLakes)}
                Window.Raise(pair.Item1, "OnClick")
                Assert.True(frm.AxMap1.get_LayerVisible(pair.Item2))
            Next
            Window.Raise(frm.chkCities, "OnClick")
            Assert.False(frm.AxMap1.get_LayerVisible(frm.MapPrefs.hndCities))
            ' The Red River, drawn in the river colour.
            Assert.True(Window.ShowsNear(frm, -97.5, 33.9, 192, 234, 252))
        End Using
    End Sub

    <Fact>
    Public Sub ColourButtonsStoreAndApplyTheChosenColour()
        Using frm = Window.Open()
            ' Window.Modal runs the click and answers the colour dialog with the given colour. The
            ' choice is stored as an RGB integer array, and the map background at -97, 36 must
            ' take that colour.
            Window.Modal(Sub() frm.btnMapColor.PerformClick(), Window.ChooseColor(Color.FromArgb(0, 0, 128)))
            Assert.Equal({0, 0, 128}, frm.MapPrefs.MapColor)
            Dim x, y As Double
            frm.AxMap1.ProjToPixel(-97.0, 36.0, x, y)
            Assert.Equal(Color.FromArgb(0, 0, 128).ToArgb(), Window.MapPicture(frm).GetPixel(CInt(x), CInt(y)).ToArgb())

            ' Roads are shown first, so the new road colour can be seen on the map near -97.5,
            ' 35.45. The button's back colour mirrors the choice.
            Window.Raise(frm.chkRoads, "OnClick")
            Window.Modal(Sub() frm.btnRoadsColor.PerformClick(), Window.ChooseColor(Color.FromArgb(250, 0, 0)))
            Assert.Equal(Color.FromArgb(250, 0, 0).ToArgb(), frm.btnRoadsColor.BackColor.ToArgb())
            Assert.True(Window.ShowsNear(frm, -97.5, 35.45, 250, 0, 0))

            ' The month colour buttons sit on TabPage3, which is selected before one of them is
            ' clicked.
            frm.TabControl1.SelectedTab = frm.TabPage3
            Window.Modal(Sub() frm.btnMonth3.PerformClick(), Window.ChooseColor(Color.FromArgb(1, 2, 3)))
            Assert.Equal({1, 2, 3}, frm.MapPrefs.Month3Color)
        End Using
    End Sub

    <Fact>
    Public Sub MonthColourButtonColoursThatMonthsTornadoes()
        Using frm = Window.Open()
            frm.TabControl1.SelectedTab = frm.TabPage3
            ' The colour chosen on btnMonth4 is the one expected at the May 2008 tornado. Month
            ' colours are drawn only with chkShowMonthVis checked and after Display.
            Window.Modal(Sub() frm.btnMonth4.PerformClick(), Window.ChooseColor(Color.FromArgb(10, 200, 30)))
            frm.chkShowMonthVis.Checked = True
            Window.Retrieve(frm, 2008, 2008)
            frm.btnDisplay.PerformClick()
            ' The May 2008 Picher tornado.
            Assert.True(Window.ShowsNear(frm, -94.9, 36.95, 10, 200, 30))
        End Using
    End Sub

    <Fact>
    Public Sub AreaColourButtonColoursTheAreaCircles()
        Using frm = Window.Open()
            ' After a retrieve, the area colour button is expected to start red. The new colour
            ' takes effect on the circles once chkBoxFArea is checked and Display is pressed.
            Window.Retrieve(frm, 2008, 2008)
            Assert.Equal(Color.FromArgb(255, 0, 0).ToArgb(), frm.btnFAreaColor.BackColor.ToArgb())
            Window.Modal(Sub() frm.btnFAreaColor.PerformClick(), Window.ChooseColor(Color.FromArgb(20, 40, 200)))
            frm.chkBoxFArea.Checked = True
            frm.btnDisplay.PerformClick()
            Assert.True(Window.ShowsNear(frm, -94.9, 36.95, 20, 40, 200))
        End Using
    End Sub

    <Fact>
    Public Sub CityShadingBandsAndNames()
        Using frm = Window.Open()
            frm.TabControl1.SelectedTab = frm.TabPage2
            ' The threshold slider is set and its OnScroll raised by hand. The label shows the
            ' value in brackets.
            frm.trkCityThreashold.Value = 100
            Window.Raise(frm.trkCityThreashold, "OnScroll")
            Assert.Equal("(100)", frm.lblCityPop.Text)
            ' Population / 100: Woodward 120 keeps its shade, Greensburg 15 drops to 10, Dodge City
            ' 270 caps at 255.
            Assert.True(Window.ShowsNear(frm, -99.39, 36.43, 120, 120, 120))
            Assert.True(Window.ShowsNear(frm, -99.29, 37.6, 10, 10, 10))
            Assert.True(Window.ShowsNear(frm, -100.02, 37.75, 255, 255, 255))

            ' Wichita's name is written in white to the right of the city.
            Assert.False(Window.ShowsNear(frm, -96.4, 37.69, 255, 255, 255))
            ' Button9 is expected to check chkCityNames itself and draw the names. A later click
            ' on the box hides them again.
            frm.Button9.PerformClick()
            Assert.True(frm.chkCityNames.Checked)
            Assert.True(Window.ShowsNear(frm, -96.4, 37.69, 255, 255, 255))
            Window.Raise(frm.chkCityNames, "OnClick")
            Assert.False(Window.ShowsNear(frm, -96.4, 37.69, 255, 255, 255))
        End Using
    End Sub

    <Fact>
    Public Sub CountyShadingByPopulationOrPlainAndNames()
        Using frm = Window.Open()
            Window.Raise(frm.chkCounties, "OnClick")
            ' Canadian county: 155000 / 1000 = 155, so 204 - 155 = 49.
            Assert.True(Window.ShowsNear(frm, -98.31, 35.55, 49, 49, 49))
            frm.TabControl1.SelectedTab = frm.TabPage2
            ' With the county threshold at 100, Canadian county is no longer darkened to 49. It is
            ' drawn in the 204 grey instead.
            frm.trkCountyThreashold.Value = 100
            Window.Raise(frm.trkCountyThreashold, "OnScroll")
            Assert.False(Window.ShowsNear(frm, -98.31, 35.55, 49, 49, 49))
            Assert.True(Window.ShowsNear(frm, -98.31, 35.55, 204, 204, 204))

            frm.TabControl1.SelectedTab = frm.TabPage1
            Window.Raise(frm.chkCountyPop, "OnClick")
            Window.Raise(frm.chkCountyPop, "OnClick")
            ' Plain county colour: Logan (49000) is no longer shaded down to 10.
            Assert.False(Window.ShowsNear(frm, -97.4, 36.16, 10, 10, 10))

            ' County names are drawn in white only after chkCountyNames is clicked, tested here at
            ' Canadian county.
            Assert.False(Window.ShowsNear(frm, -97.9, 35.38, 255, 255, 255))
            Window.Raise(frm.chkCountyNames, "OnClick")
            Assert.True(Window.ShowsNear(frm, -97.9, 35.38, 255, 255, 255))

            ' Kiowa (2500) is too small for a name alone; with population shading it is named
            ' right of its first corner (-99.57, 37.39), seen zoomed in.
            frm.btnZoomIn.PerformClick()
            ' Two zoom-in clicks on Kiowa's corner leave 0.7 times 0.7 = 0.49 of the full width.
            Window.Drag(frm, -99.57, 37.39, -99.57, 37.39)
            Window.Drag(frm, -99.57, 37.39, -99.57, 37.39)
            Assert.False(Window.ShowsNear(frm, -99.35, 37.35, 255, 255, 255))
            ' Population shading is turned back on at this point, so Kiowa's name appears in the
            ' zoomed view.
            Window.Raise(frm.chkCountyPop, "OnClick")
            Assert.True(Window.ShowsNear(frm, -99.35, 37.35, 255, 255, 255))
        End Using
    End Sub

    <Fact>
    Public Sub PictureOfMapIsSavedInTheChosenFormat()
        Using frm = Window.Open()
            ' The format follows the extension typed into the save dialog. Each saved file's
            ' RawFormat must match it, and its size must equal the map control's client area.
            For Each pair In {Tuple.Create("map.png", Imaging.ImageFormat.Png), Tuple.Create("map.bmp", Imaging.ImageFormat.Bmp), Tuple.Create("map.jpg", Imaging.ImageFormat.Jpeg)}
                Dim file As String = Path.Combine(Window.DriveC, "temp", pair.Item1)
                Window.Modal(Sub() frm.ToolStripButton2.PerformClick(), Window.ChooseFile(file))
                Using saved As New Bitmap(file)
                    Assert.Equal(pair.Item2.Guid, saved.RawFormat.Guid)
                    Assert.Equal(frm.AxMap1.ClientSize, saved.Size)
                    Dim x, y As Double
                    frm.AxMap1.ProjToPixel(-97.0, 36.0, x, y)
                    ' The point at -97, 36 is expected to come out dark and the pixel near the
                    ' top-left corner light.
                    Assert.True(saved.GetPixel(CInt(x), CInt(y)).GetBrightness() < 0.1)
                    Assert.True(saved.GetPixel(2, 2).GetBrightness() > 0.9)
                End Using
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ExportWritesTheImportedRecordsAsAPointShapefile()
        Using frm = Window.Open()
            ' Without C:\temp nothing is written and no layer is added: the first imported point
            ' is not drawn.
            Directory.Delete(Path.Combine(Window.DriveC, "temp"), True)
            ' Import is run while C:\temp does not exist. The test expects no point to be drawn at
            ' the first record's place.
            Window.Import(frm)
            Assert.False(Window.ShowsNear(frm, -97.98, 35.47, 255, 0, 0))
            Directory.CreateDirectory(Path.Combine(Window.DriveC, "temp"))
            ' Closing the dialog without a choice must write nothing.
            Window.Modal(Sub() frm.ExportShapeFileToolStripMenuItem.PerformClick(), Sub(f) f.Close())
            Assert.False(File.Exists(Path.Combine(Window.DriveC, "temp", "tornados2.shp")))

            ' The file chosen in the dialog is the source CSV. The shapefile is then expected at
            ' the fixed path C:\temp\tornados2.shp.
            Window.Modal(Sub() frm.ExportShapeFileToolStripMenuItem.PerformClick(), Window.ChooseFile(Path.Combine(Window.DriveC, "storms.csv")))
            Dim shp As New MapWinGIS.Shapefile
            ' The written file is read back through the MapWinGIS Shapefile class, with C:\ mapped
            ' by the DRIVE_C setting.
            Assert.True(shp.Open("C:\temp\tornados2.shp"))
            Assert.Equal(3, shp.NumShapes)
            Assert.Equal(28, shp.NumFields)
            Assert.Equal(-97.98, shp.Shape(0).Point(0).x)
            ' CellValue takes the field index first, then the shape index. Field 0 holds 2011,
            ' field 7 holds 3 and field 14 holds 35.47, which is the latitude of the point at
            ' -97.98.
            Assert.Equal(2011, CInt(shp.CellValue(0, 0)))
            Assert.Equal(3, CInt(shp.CellValue(7, 0)))
            Assert.Equal(35.47, CDbl(shp.CellValue(14, 0)))
        End Using
    End Sub

    <Fact>
    Public Sub AboutGivesTheTwoMessages()
        Using frm = Window.Open()
            ' Window.Modal returns the texts of the message boxes shown during the click. Each
            ' menu item must show exactly one.
            Dim data = Window.Modal(Sub() frm.DataToolStripMenuItem.PerformClick())
            Dim project = Window.Modal(Sub() frm.ProjectToolStripMenuItem.PerformClick())
            Assert.StartsWith("Data for this project was provided", Assert.Single(data))
            Assert.StartsWith("This project was produced by", Assert.Single(project))
        End Using
    End Sub

    <Fact>
    Public Sub YearSlidersAndBoxesFollowEachOther()
        Using frm = Window.Open()
            frm.ctrlStartYear.Value = 1990
            ' Scrolling the start slider is expected to update both start-year boxes, and
            ' scrolling the end slider the second end-year box.
            Window.Raise(frm.ctrlStartYear, "OnScroll")
            Assert.Equal("1990", frm.txtStartYear.Text)
            Assert.Equal("1990", frm.txtStartYear2.Text)
            frm.ctrlEndYear.Value = 2004
            Window.Raise(frm.ctrlEndYear, "OnScroll")
            Assert.Equal("2004", frm.txtEndYear2.Text)

            frm.txtStartYear.Text = "1975"
            ' Leaving a box with a valid year moves its slider and turns the text black.
            Window.Raise(frm.txtStartYear, "OnLeave")
            Assert.Equal(1975, frm.ctrlStartYear.Value)
            Assert.Equal(Color.Black, frm.txtStartYear.ForeColor)

            ' Both bounds are inside the range: 2010 is the slider's maximum, 1950 its minimum.
            frm.txtEndYear.Text = "2010"
            Window.Raise(frm.txtEndYear, "OnLeave")
            Assert.Equal(2010, frm.ctrlEndYear.Value)
            Assert.Equal(Color.Black, frm.txtEndYear.ForeColor)
            frm.txtStartYear.Text = "1950"
            Window.Raise(frm.txtStartYear, "OnLeave")
            Assert.Equal(1950, frm.ctrlStartYear.Value)

            ' A year with a letter in it, or 2011 above the slider's maximum, turns the box red
            ' and leaves the sliders unchanged.
            For Each pair In {Tuple.Create(frm.txtStartYear, "19x0"), Tuple.Create(frm.txtEndYear, "20x0"), Tuple.Create(frm.txtEndYear, "2011")}
                pair.Item1.Text = pair.Item2
                Window.Raise(pair.Item1, "OnLeave")
                Assert.Equal(Color.Red, pair.Item1.ForeColor)
            Next
            Assert.Equal(1950, frm.ctrlStartYear.Value)
            Assert.Equal(2010, frm.ctrlEndYear.Value)
            ' With the boxes still red, btnGetFile is expected to leave the list empty.
            frm.btnGetFile.PerformClick()
            Assert.Equal(0, frm.lstTornados.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub AllStatesCarriesEveryState()
        Using frm = Window.Open()
            frm.TabControl1.SelectedTab = frm.TabPage2
            ' Node 0 carries all the states. After each change to it, the selection moves, and
            ' every node must then match node 0's checked state.
            frm.TreeView1.Nodes(0).Checked = False
            frm.TreeView1.SelectedNode = frm.TreeView1.Nodes(0)
            Assert.All(frm.TreeView1.Nodes.Cast(Of TreeNode), Sub(n) Assert.False(n.Checked))
            frm.TreeView1.Nodes(0).Checked = True
            frm.TreeView1.SelectedNode = frm.TreeView1.Nodes(1)
            Assert.All(frm.TreeView1.Nodes.Cast(Of TreeNode), Sub(n) Assert.True(n.Checked))
        End Using
    End Sub

    <Fact>
    Public Sub TargetCirclesKeepTheirMapPlaceAndSizeAfterAViewChange()
        Using frm = Window.Open()
            Dim x, y As Double
            frm.AxMap1.ProjToPixel(-97.5, 35.5, x, y)
            ' Circles are added only while Acquiring is set. The first circle is index 0 and is
            ' drawn in red 0.898 degrees north and south of its centre.
            frm.targ.Acquiring = True
            ' 100 km is 100 * 1000 / 111320 = 0.898 degrees.
            Assert.True(CBool(frm.targ.Add(x, y, 100, map_app.clsTarget.DistanceUnits.Kilometer, Color.Red)))
            Assert.True(Window.ShowsNear(frm, -97.5, 35.5 + 0.898, 255, 0, 0))

            frm.btnZoomIn.PerformClick()
            ' Two zoom-in clicks change the view. The circle must keep its map position and
            ' radius, so it is drawn again at the same latitudes.
            Window.Drag(frm, -97.0, 36.0, -97.0, 36.0)
            Window.Drag(frm, -97.0, 36.0, -97.0, 36.0)
            Assert.True(Window.ShowsNear(frm, -97.5, 35.5 + 0.898, 255, 0, 0))
            Assert.True(Window.ShowsNear(frm, -97.5, 35.5 - 0.898, 255, 0, 0))

            ' On a map in meters a mile is 1609 map units; map units of 0 count as meters.
            Dim px, y0, y1 As Double
            ' Gives the pixel length of 1609 map units along y at the current view.
            frm.AxMap1.ProjToPixel(0, 0, px, y0)
            frm.AxMap1.ProjToPixel(0, 1609, px, y1)
            frm.targ.MapUnits = map_app.clsTarget.DistanceUnits.Meter
            ' This second circle, index 1, is one mile. With map units in meters, its pixel radius
            ' must equal the 1609-unit span measured above.
            frm.targ.Add(x, y, 1, map_app.clsTarget.DistanceUnits.Mile, Color.Red)
            Assert.Equal(Math.Abs(y1 - y0), frm.targ.PixelRadius(1), 6)
            frm.targ.MapUnits = map_app.clsTarget.DistanceUnits.Milimeter
            Assert.Equal(Math.Abs(y1 - y0), frm.targ.PixelRadius(1), 6)
        End Using
    End Sub

End Class
