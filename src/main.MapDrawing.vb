' Partial form code that loads map layers into a MapWinGIS control, shades and labels cities and
' counties from attribute columns, handles the map tool buttons, and plots tornado records from
' the "Tornado" table of ds. On load, main_Load calls LoadData, which adds the shapefile layers
' and keeps their handles in MapPrefs before SetAllColors runs. showTornadosSelected opens new
' drawing layers, fills the colour arrays, zeroes the UserQ totals and calls showTornado once per
' row. showTornado reads the row at intRow and advances it, so each pass must start with intRow at
' 0 and with the drawing handles in place.
Imports MapWinGIS
Partial Public Class main
    Inherits System.Windows.Forms.Form

    Private Sub LoadData()
        sfWorld.Open("C:\tornado\shapefiles\States.shp", Nothing)
        sfCities.Open("C:\tornado\shapefiles\cities.shp", Nothing)
        sfCounties.Open("C:\tornado\shapefiles\counties.shp", Nothing)
        sfRoads.Open("C:\tornado\shapefiles\roads.shp", Nothing)
        sfLakes.Open("C:\tornado\shapefiles\lakes.shp", Nothing)
        sfRivers.Open("C:\tornado\shapefiles\rivers.shp", Nothing)

        ' The second argument of AddLayer is the layer's visibility, so only the states and cities
        ' layers show at first. The returned handles are kept in MapPrefs because every later
        ' styling, label and colour call names a layer by its handle.
        MapPrefs.hndWorld = AxMap1.AddLayer(sfWorld, True)
        MapPrefs.hndCities = AxMap1.AddLayer(sfCities, True)
        MapPrefs.hndRoads = AxMap1.AddLayer(sfRoads, False)    ' this helps drastically with scrolling
        MapPrefs.hndRivers = AxMap1.AddLayer(sfRivers, False)
        MapPrefs.hndLakes = AxMap1.AddLayer(sfLakes, False)
        MapPrefs.hndCounties = AxMap1.AddLayer(sfCounties, False)
        ' This sets the counties fill transparency to 0.2.
        AxMap1.ShapeLayerFillTransparency(MapPrefs.hndCounties) = 0.2

        AxMap1.set_ShapeLayerLineWidth(MapPrefs.hndWorld, 1)
        AxMap1.ShapeLayerDrawLine(MapPrefs.hndWorld) = True
        AxMap1.set_ShapeLayerFillColor(MapPrefs.hndWorld, 5)
        AxMap1.set_ShapeLayerLineColor(MapPrefs.hndWorld, Convert.ToUInt32(RGB(255, 255, 255)))

        ' SetAllColors runs last because it can only style layers whose handles were set above.
        SetAllColors()

    End Sub
    Private Sub SetCityLabels()
        Dim Intensity As Integer
        Dim CityLabelFontColor As UInteger
        Dim CityShade As UInteger
        Dim iLoop As Integer
        Dim strCity As String
        Dim dlng, dlat As Double

        CityLabelFontColor = Convert.ToUInt32(RGB(255, 255, 255))
        CityShade = 0
        AxMap1.UseLabelCollision(MapPrefs.hndCities) = True
        ' Each city gets a grey shade from column 8 divided by CityIntensity, and the result is
        ' rounded into an Integer. For example, with CityIntensity 100, a value of 30000 gives 300
        ' and shade 255, 12000 gives shade 120, and 4000 gives 40, which falls back to shade 10.
        For iLoop = 0 To sfCities.NumShapes - 1
            Intensity = sfCities.CellValue(8, iLoop) / MapPrefs.CityIntensity
            If Intensity > 255 Then
                CityShade = 255
            ElseIf Intensity > 50 Then
                CityShade = Intensity
            Else
                CityShade = 10
            End If

            ' The shade is 10 only when the intensity is 50 or less, so this test labels exactly
            ' the cities above that level. Each label sits at the shape's first point, and label
            ' collision is on, so the map may hide labels that overlap.
            If (CityShade >= 20) Then
                strCity = CStr(sfCities.CellValue(1, iLoop))
                dlng = sfCities.Shape(iLoop).Point(0).x
                dlat = sfCities.Shape(iLoop).Point(0).y
                AxMap1.AddLabel(MapPrefs.hndCities, strCity, CityLabelFontColor, dlng, dlat, tkHJustification.hjLeft)
            End If
            AxMap1.set_ShapePointColor(MapPrefs.hndCities, iLoop, Convert.ToUInt32(RGB(CityShade, CityShade, CityShade)))
        Next iLoop

    End Sub
    Private Sub SetCountyNames()
        Dim Intensity As Integer
        Dim CountyNameFontColor As UInteger = Convert.ToUInt32(RGB(255, 255, 255))
        Dim sName As String = ""

        ' County labels use column 6 scaled by CityIntensity, not CountyIntensity, and a county is
        ' labelled only when the result is above 20. For example, with CityIntensity 100, 2500
        ' gives 25 and gets a label, while 1800 gives 18 and does not.
        If UserQ.ShowCountyNames = True Then
            For iLoop As Integer = 0 To sfCounties.NumShapes - 1
                Intensity = sfCounties.CellValue(6, iLoop) / MapPrefs.CityIntensity
                If Intensity > 20 Then
                    sName = CStr(sfCounties.CellValue(0, iLoop))
                    Dim dlng As Double = sfCounties.Shape(iLoop).Point(0).x
                    Dim dlat As Double = sfCounties.Shape(iLoop).Point(0).y
                    AxMap1.AddLabel(MapPrefs.hndCounties, sName, CountyNameFontColor, dlng, dlat, tkHJustification.hjRight)
                End If
            Next iLoop
        End If
    End Sub
    Private Sub SetCountyPop()
        Dim Intensity As Integer
        Dim CountyNameFontColor As UInteger = Convert.ToUInt32(RGB(255, 255, 255))
        Dim ctyName As String
        Dim dlng, dlat As Double
        Dim arColor(2) As UInteger

        arColor(0) = 0
        arColor(1) = 0
        arColor(2) = 0

        ' With ShowCountyPop on, each county is coloured from column 6 divided by CountyIntensity.
        ' Above 255 it takes the plain county colour, from 51 to 255 each channel becomes the
        ' absolute difference from the intensity, and 50 or less gives grey 10. For example,
        ' colour (200,100,50) with intensity 120 gives (80,20,70).
        If UserQ.ShowCountyPop Then
            For iLoop As Integer = 0 To sfCounties.NumShapes - 1
                ctyName = CStr(sfCounties.CellValue(0, iLoop))
                Intensity = sfCounties.CellValue(6, iLoop) / MapPrefs.CountyIntensity
                If Intensity > 255 Then
                    arColor(0) = MapPrefs.MapCountyColor(0)
                    arColor(1) = MapPrefs.MapCountyColor(1)
                    arColor(2) = MapPrefs.MapCountyColor(2)
                ElseIf Intensity > 50 Then
                    arColor(0) = Math.Abs(MapPrefs.MapCountyColor(0) - Intensity)
                    arColor(1) = Math.Abs(MapPrefs.MapCountyColor(1) - Intensity)
                    arColor(2) = Math.Abs(MapPrefs.MapCountyColor(2) - Intensity)
                Else
                    arColor(0) = 10
                    arColor(1) = 10
                    arColor(2) = 10
                End If
                If UserQ.ShowCountyNames Then
                    dlng = sfCounties.Shape(iLoop).Point(0).x
                    dlat = sfCounties.Shape(iLoop).Point(0).y
                    AxMap1.AddLabel(MapPrefs.hndCounties, ctyName, CountyNameFontColor, dlng, dlat, tkHJustification.hjLeft)
                End If
                If UserQ.ShowCountyPop Then
                    AxMap1.ShapeLineColor(MapPrefs.hndCounties, iLoop) = Convert.ToUInt32(RGB(arColor(0), arColor(1), arColor(2)))
                    AxMap1.set_ShapeFillColor(MapPrefs.hndCounties, iLoop, Convert.ToUInt32(RGB(arColor(0), arColor(1), arColor(2))))
                End If
            Next iLoop
        Else
            For iLoop As Integer = 0 To sfCounties.NumShapes - 1
                AxMap1.ShapeLineColor(MapPrefs.hndCounties, iLoop) = Convert.ToUInt32(RGB(MapPrefs.MapCountyColor(0), MapPrefs.MapCountyColor(1), MapPrefs.MapCountyColor(2)))
                AxMap1.set_ShapeFillColor(MapPrefs.hndCounties, iLoop, Convert.ToUInt32(RGB(MapPrefs.MapCountyColor(0), MapPrefs.MapCountyColor(1), MapPrefs.MapCountyColor(2))))
            Next iLoop
        End If

    End Sub
    ''' <summary>
    ''' LoadData must run first so the layers exist before init and before the target helper is
    ''' bound to the map. targ works in degree map units with radii in miles by default.
    ''' </summary>
    Private Sub main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadData()
        btnMapColor.BackColor = Color.FromArgb(MapPrefs.MapColor(0), MapPrefs.MapColor(1), MapPrefs.MapColor(2))

        init()
        targ = New clsTarget
        targ.Map = AxMap1
        targ.MapUnits = clsTarget.DistanceUnits.Degree
        targ.DefaultRadiusUnits = clsTarget.DistanceUnits.Mile

    End Sub

#Region "MapSubs"
    ''' <summary>
    ''' The current width and height of the view are kept, and the view is moved so that (x, y) is
    ''' its centre. For example, x 0..10 and y 0..4 centred on (20,5) become x 15..25 and y 3..7.
    ''' Assigning the object back to Extents is what makes the control apply the change.
    ''' </summary>
    Private Sub SetMapCenter(ByVal x As Double, ByVal y As Double)
        Dim mapExtents As MapWinGIS.Extents = AxMap1.Extents
        With mapExtents
            .SetBounds(x - (.xMax - .xMin) / 2, y - (.yMax - .yMin) / 2, 0, x + (.xMax - .xMin) / 2, y + (.yMax - .yMin) / 2, 0)
        End With
        AxMap1.Extents = mapExtents

    End Sub
#End Region

#Region "Map Functions"

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    ''' <summary>
    ''' Zoomin zooms once at once, and the zoom-in cursor then lets later clicks on the map keep
    ''' zooming. Update redraws the control.
    ''' </summary>
    Private Sub btnZoomIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZoomIn.Click


        Zoomin()
        AxMap1.CursorMode = tkCursorMode.cmZoomIn
        AxMap1.Update()

    End Sub

    ''' <summary>
    ''' No zoom happens here; the map zooms out on the next click in this cursor mode.
    ''' </summary>
    Private Sub btnZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZoomOut.Click


        AxMap1.CursorMode = tkCursorMode.cmZoomOut

    End Sub

    Private Sub btnPan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPan.Click


        ' Turn off the zoom mode, and turn on the pan.
        AxMap1.CursorMode = tkCursorMode.cmPan

    End Sub

    Private Sub btnFullExtents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFullExtents.Click

        ' Zooms out to the combined extent of all layers.
        AxMap1.ZoomToMaxExtents()

    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AxMap1.CursorMode = tkCursorMode.cmZoomIn
    End Sub
#End Region

#Region "Methods"

    ''' <summary>
    ''' Reads the row at intRow and draws it as markers, lines and circles on the drawing layers
    ''' that showTornadosSelected created. It also adds the row to the UserQ totals, the list box,
    ''' the details box and the calendar, then advances intRow. No value is returned.
    ''' </summary>
    Private Function showTornado()
        Dim iWidth As Integer

        Dim iFatal As Integer
        Dim dLat, dLon, dSpLat, dSpLon, dFArea As Double
        Dim iScale, iYear As Integer
        Dim iMonth, iDay, iInjury, iState, iLength As Integer
        Dim iDamage As Integer
        Dim dLoop As Double = 0.2
        Dim strDetails As String
        ' If any read or draw step throws, the Catch swallows it and skips the rest of the Try.
        ' The listing code after it still runs for every row, with whatever values were read
        ' before the failure, and intRow still advances, so the calling loop keeps moving.
        Try
            dLat = CDbl(ds.Tables("Tornado").Rows(intRow).Item("StLat"))
            dLon = CDbl(ds.Tables("Tornado").Rows(intRow).Item("StLon"))
            dSpLat = CDbl(ds.Tables("Tornado").Rows(intRow).Item("SpLat"))
            dSpLon = CDbl(ds.Tables("Tornado").Rows(intRow).Item("SpLon"))
            iDamage = CInt(ds.Tables("Tornado").Rows(intRow).Item("Damage"))
            iInjury = CInt(ds.Tables("Tornado").Rows(intRow).Item("Injuries"))
            iFatal = CInt(ds.Tables("Tornado").Rows(intRow).Item("Fatalities"))
            iDay = CInt(ds.Tables("Tornado").Rows(intRow).Item("Day"))
            iMonth = CInt(ds.Tables("Tornado").Rows(intRow).Item("Month"))
            iYear = CInt(ds.Tables("Tornado").Rows(intRow).Item("Year"))
            iState = CInt(ds.Tables("Tornado").Rows(intRow).Item("State"))
            iScale = CInt(ds.Tables("Tornado").Rows(intRow).Item("FScale"))
            dFArea = ds.Tables("Tornado").Rows(intRow).Item("FArea")
            iWidth = CInt(ds.Tables("Tornado").Rows(intRow).Item("Width"))
            iLength = CInt(ds.Tables("Tornado").Rows(intRow).Item("Length"))


            Dim x As Double
            Dim y As Double
            ' Longitudes are stored as positive numbers and negated before each draw; the list
            ' entry below prints a minus sign before them for the same reason.
            AxMap1.ProjToPixel(dLon * -1, dLat, x, y)

            Dim tColor As UInteger

            ' Month 1 to 12 maps to indexes 0 to 11. Only tornadoes in months that are switched on
            ' are counted or drawn. Their colour comes from the month when ShowDateVis is set, and
            ' from the F scale otherwise.
            If UserQ.MonthsToShow(iMonth - 1) Then
                If UserQ.ShowDateVis Then
                    tColor = DateColorArray(iMonth - 1)
                Else
                    tColor = fColorArray(iScale)
                End If
                UserQ.SumTornados = UserQ.SumTornados + 1
                UserQ.SumInjuries = UserQ.SumInjuries + iInjury
                UserQ.SumDeaths = UserQ.SumDeaths + iFatal
                ' The total adds Lookup.DamageLowEnd of the damage code, while the details box
                ' shows the raw code.
                UserQ.SumDamage = UserQ.SumDamage + Lookup.DamageLowEnd(iDamage)
                ' The per-scale ShowForces filter applies only to paths and tornado circles. The
                ' width, length, death, damage, area and injury drawings below are drawn for any
                ' scale.
                If MapPrefs.ShowForces(iScale) Then
                    If MapPrefs.ShowTornadoPaths Then
                        ' When the lift-off latitude and longitude are not both positive, they are
                        ' replaced by the start point, so the path has zero length. Because this
                        ' runs before the circle and width/length tests below, those tests then
                        ' see the start point as the lift-off point.
                        If dSpLat > 0 And dSpLon > 0 Then
                        Else
                            dSpLat = dLat
                            dSpLon = dLon
                        End If
                        ' Path lines use the F scale as their width, with a red point at the
                        ' touchdown and a green point at the lift-off.
                        AxMap1.DrawPointEx(MapPrefs.hndDrawTornadoPath, dLon * -1, dLat, iScale, Convert.ToUInt32(RGB(255, 0, 0)))
                        AxMap1.DrawLineEx(MapPrefs.hndDrawTornadoPath, dLon * -1, dLat, dSpLon * -1, dSpLat, iScale, tColor)
                        AxMap1.DrawPointEx(MapPrefs.hndDrawTornadoPath, dSpLon * -1, dSpLat, iScale, Convert.ToUInt32(RGB(0, 255, 0)))
                    End If
                    If MapPrefs.ShowTornado Then
                        Dim bRedo As Boolean = False
                        ' The circle grows with d = |(lon+lat) - (spLon+spLat)|, giving
                        ' TornadoSizeFactor + (d + d*ZoomPercent)/10. For example, touchdown 35,97
                        ' and lift-off 35.5,96 give d = 0.5, and at ZoomPercent 2 that adds 0.15.
                        ' With no lift-off point, the default adds 3*ZoomPercent/10 instead.
                        If dSpLon + dSpLat <> 0 Then
                            AxMap1.DrawCircleEx(MapPrefs.hndDrawTornado, dLon * -1, dLat, UserQ.TornadoSizeFactor + (Math.Abs(dLon + dLat - (dSpLon + dSpLat)) + Math.Abs(dLon + dLat - (dSpLon + dSpLat)) * AxMap1.ZoomPercent) / 10, tColor, False)
                        Else
                            AxMap1.DrawCircleEx(MapPrefs.hndDrawTornado, dLon * -1, dLat, UserQ.TornadoSizeFactor + (3 * AxMap1.ZoomPercent / 10), tColor, False)
                        End If

                    End If
                End If
                If MapPrefs.ShowWidth Then
                    If dSpLat > 0 And dSpLon > 0 Then

                        AxMap1.DrawPointEx(MapPrefs.hndDrawTornadoPath, dLon * -1, dLat, iScale, Convert.ToUInt32(RGB(255, 0, 0)))
                        ' Line width is Width divided by WidthFactor, rounded by CInt. For
                        ' example, 440 / 100 gives 4.4, so the line is 4 wide. Without a lift-off
                        ' point, a filled circle of radius 4.4 is drawn instead.
                        AxMap1.DrawLineEx(MapPrefs.hndDrawTornadoPath, dLon * -1, dLat, dSpLon * -1, dSpLat, CInt(iWidth / UserQ.WidthFactor), tColor)
                        AxMap1.DrawPointEx(MapPrefs.hndDrawTornadoPath, dSpLon * -1, dSpLat, iScale, Convert.ToUInt32(RGB(0, 255, 0)))
                    Else
                        AxMap1.DrawCircleEx(MapPrefs.hndDrawTornado, dLon * -1, dLat, iWidth / UserQ.WidthFactor, tColor, True)
                    End If
                End If
                If MapPrefs.showLength Then
                    If dSpLat > 0 And dSpLon > 0 Then

                        ' The same layout as the width drawing, but the line and both end points
                        ' are sized by Length divided by LengthFactor.
                        AxMap1.DrawPointEx(MapPrefs.hndDrawTornadoPath, dLon * -1, dLat, CInt(iLength / UserQ.LengthFactor), Convert.ToUInt32(RGB(255, 0, 0)))
                        AxMap1.DrawLineEx(MapPrefs.hndDrawTornadoPath, dLon * -1, dLat, dSpLon * -1, dSpLat, CInt(iLength / UserQ.LengthFactor), tColor)
                        AxMap1.DrawPointEx(MapPrefs.hndDrawTornadoPath, dSpLon * -1, dSpLat, CInt(iLength / UserQ.LengthFactor), Convert.ToUInt32(RGB(0, 255, 0)))
                    Else
                        AxMap1.DrawCircleEx(MapPrefs.hndDrawTornado, dLon * -1, dLat, iLength / UserQ.LengthFactor, tColor, True)
                    End If
                End If


                If MapPrefs.ShowDeath And iFatal > 0 Then

                    ' The marker count is iFatal Mod DeathIntensity, so with DeathIntensity 5, 7
                    ' deaths give 2 markers and 10 give none. Each marker is stacked 0.2 degrees
                    ' further north through dLoop. dLoop is not reset afterwards, so the damage
                    ' rings below start from where it stopped.
                    For b As Integer = 1 To iFatal Mod MapPrefs.DeathIntensity
                        AxMap1.DrawCircleEx(MapPrefs.hndDrawFatals, dLon * -1, dLat + dLoop, UserQ.TornadoSizeFactor + ((3 * AxMap1.ZoomPercent / 10)), tColor, True)
                        AxMap1.DrawCircleEx(MapPrefs.hndDrawFatals, dLon * -1, dLat + dLoop, (UserQ.TornadoSizeFactor + ((3 * AxMap1.ZoomPercent / 10))) * 0.7, tColor, True)
                        AxMap1.DrawPointEx(MapPrefs.hndDrawFatals, (dLon * -1) - 0.01, dLat + dLoop, (UserQ.TornadoSizeFactor + ((3 * AxMap1.ZoomPercent / 10))) * 1.4, tColor)
                        dLoop = dLoop + 0.2
                    Next
                End If
                If MapPrefs.showDamage And iDamage > 0 Then

                    ' Draws one ring pair per damage unit, a coloured point with a black point at
                    ' 0.6 of its size inside it, scaled by dLoop. dLoop grows by 1.2 each time.
                    ' For example, starting at 0.6, three units give sizes base*0.6, base*1.8 and
                    ' base*3.0. dLoop is then reset to 0.2.
                    For b As Integer = 1 To iDamage
                        AxMap1.DrawPointEx(MapPrefs.hndDrawDamage, (dLon * -1) - 0.01, dLat, (UserQ.TornadoSizeFactor + ((3 * AxMap1.ZoomPercent / 10))) * dLoop, tColor)
                        AxMap1.DrawPointEx(MapPrefs.hndDrawDamage, (dLon * -1) - 0.01, dLat, ((UserQ.TornadoSizeFactor + ((3 * AxMap1.ZoomPercent / 10))) * dLoop) * 0.6, Convert.ToUInt32(RGB(0, 0, 0)))
                        dLoop = dLoop + 1.2
                    Next
                    dLoop = 0.2
                End If
                If MapPrefs.ShowFArea Then

                    ' The affected area is drawn as an unfilled circle of radius FArea /
                    ' TornadoSizeFactor in the F-area colour.
                    AxMap1.DrawCircleEx(MapPrefs.hndDrawTornado, dLon * -1, dLat, dFArea / UserQ.TornadoSizeFactor, Convert.ToUInt32(RGB(MapPrefs.MapFAreaColor(0), MapPrefs.MapFAreaColor(1), MapPrefs.MapFAreaColor(2))), False)
                End If
                If MapPrefs.ShowInjury And iInjury > 0 Then


                    ' Injury markers follow the same Mod rule as deaths, using InjuryIntensity,
                    ' and go on the fatalities layer, stacked north from the current dLoop.
                    For b As Integer = 1 To iInjury Mod MapPrefs.InjuryIntensity
                        AxMap1.DrawPointEx(MapPrefs.hndDrawFatals, dLon * -1, dLat + dLoop, UserQ.TornadoSizeFactor + (3 * AxMap1.ZoomPercent / 10), tColor)
                        AxMap1.DrawPointEx(MapPrefs.hndDrawFatals, dLon * -1, dLat + dLoop, (UserQ.TornadoSizeFactor + (3 * AxMap1.ZoomPercent / 10)) * 0.7, tColor)
                        dLoop = dLoop + 0.2
                    Next
                    If MapPrefs.ShowInjury And iInjury > 0 Then

                        Dim x2(3) As Double
                        Dim y2(3) As Double

                        ' The polygon uses three vertices: the touchdown point and the points 0.1
                        ' degrees up-right and 0.1 degrees down-left of it. The fourth slot of
                        ' each array is left unused because count is 3.
                        x2(0) = dLon * -1
                        x2(1) = (dLon * -1) + 0.1
                        x2(2) = (dLon * -1) - 0.1
                        y2(0) = dLat
                        y2(1) = dLat + 0.1
                        y2(2) = dLat - 0.1

                        'count -- number of coordinates
                        Dim count As Integer = 3


                        'draw polygon
                        AxMap1.DrawPolygon(x2, y2, count, Convert.ToUInt32(RGB(255, 0, 0)), True)


                    End If
                    AxMap1.AddLayer(MapPrefs.hndDrawing, True)
                End If
            End If

        Catch

        End Try
        ' Every row is listed even when its month is filtered out. The list entry and details box
        ' show the last row processed.
        lstTornados.Items.Add(StateNamesList(iState) & ": " & iMonth & "/" & iDay & "/" & iYear & " " & dLat & ",-" & dLon, False)

        strDetails = "Location: " & dLat & "," & dLon & vbCrLf

        strDetails += "Lift off: " & dSpLat & "," & dSpLon & vbCrLf
        strDetails += "Date: " & iMonth & "/" & iDay & "/" & iYear & vbCrLf
        strDetails += "State: " & StateNamesList(iState) & vbCrLf
        strDetails += "Force: " & iScale & vbCrLf
        strDetails += "Injuries: " & iInjury & vbCrLf
        strDetails += "Death: " & iFatal & vbCrLf
        strDetails += "Damage: " & iDamage & vbCrLf
        txtCurrentTornado.Text = strDetails
        Dim tornadoDate As Date
        ' Bolds the tornado's date on the calendar control.
        tornadoDate = DateSerial(iYear, iMonth, iDay)
        calTornadoDates.AddBoldedDate(tornadoDate)
        ' Advancing here is what moves the caller's loop from one row to the next.
        intRow += 1
    End Function
    ''' <summary>
    ''' Each call creates fresh drawing layers for this pass, sets the colors, resets the totals,
    ''' and draws every row, from row 0 to maxrows, the last row index.
    ''' </summary>
    Private Sub showTornadosSelected(ByVal bWholepath As Boolean)
        lstTornados.Items.Clear()

        'to create new map layer for selected tornados
        MapPrefs.hndDrawTornado = AxMap1.NewDrawing(tkDrawReferenceList.dlSpatiallyReferencedList)
        MapPrefs.hndDrawTornadoPath = AxMap1.NewDrawing(tkDrawReferenceList.dlSpatiallyReferencedList)
        MapPrefs.hndDrawDamage = AxMap1.NewDrawing(tkDrawReferenceList.dlSpatiallyReferencedList)
        MapPrefs.hndDrawInjury = AxMap1.NewDrawing(tkDrawReferenceList.dlSpatiallyReferencedList)
        MapPrefs.hndDrawFatals = AxMap1.NewDrawing(tkDrawReferenceList.dlSpatiallyReferencedList)
        ' F0 takes the WarningGrey colour, down to F5 taking WarningRed. DateColorArray has 13
        ' entries, but months use only 0 to 11, which take the colours of the month buttons.
        fColorArray(0) = Lookup.intColors(MapColors.WarningGrey)
        fColorArray(1) = Lookup.intColors(MapColors.WarningGreen)
        fColorArray(2) = Lookup.intColors(MapColors.WarningBlue)
        fColorArray(3) = Lookup.intColors(MapColors.WarningYellow)
        fColorArray(4) = Lookup.intColors(MapColors.WarningOrange)
        fColorArray(5) = Lookup.intColors(MapColors.WarningRed)
        DateColorArray(0) = System.Convert.ToUInt32(RGB(MapPrefs.Month0Color(0), MapPrefs.Month0Color(1), MapPrefs.Month0Color(2)))
        DateColorArray(1) = System.Convert.ToUInt32(RGB(MapPrefs.Month1Color(0), MapPrefs.Month1Color(1), MapPrefs.Month1Color(2)))
        DateColorArray(2) = System.Convert.ToUInt32(RGB(MapPrefs.Month2Color(0), MapPrefs.Month2Color(1), MapPrefs.Month2Color(2)))
        DateColorArray(3) = System.Convert.ToUInt32(RGB(MapPrefs.Month3Color(0), MapPrefs.Month3Color(1), MapPrefs.Month3Color(2)))
        DateColorArray(4) = System.Convert.ToUInt32(RGB(MapPrefs.Month4Color(0), MapPrefs.Month4Color(1), MapPrefs.Month4Color(2)))
        DateColorArray(5) = System.Convert.ToUInt32(RGB(MapPrefs.Month5Color(0), MapPrefs.Month5Color(1), MapPrefs.Month5Color(2)))
        DateColorArray(6) = System.Convert.ToUInt32(RGB(MapPrefs.Month6Color(0), MapPrefs.Month6Color(1), MapPrefs.Month6Color(2)))
        DateColorArray(7) = System.Convert.ToUInt32(RGB(MapPrefs.Month7Color(0), MapPrefs.Month7Color(1), MapPrefs.Month7Color(2)))
        DateColorArray(8) = System.Convert.ToUInt32(RGB(MapPrefs.Month8Color(0), MapPrefs.Month8Color(1), MapPrefs.Month8Color(2)))
        DateColorArray(9) = System.Convert.ToUInt32(RGB(MapPrefs.Month9Color(0), MapPrefs.Month9Color(1), MapPrefs.Month9Color(2)))
        DateColorArray(10) = System.Convert.ToUInt32(RGB(MapPrefs.Month10Color(0), MapPrefs.Month10Color(1), MapPrefs.Month10Color(2)))
        DateColorArray(11) = System.Convert.ToUInt32(RGB(MapPrefs.Month11Color(0), MapPrefs.Month11Color(1), MapPrefs.Month11Color(2)))
        DateColorArray(12) = Lookup.intColors(MapColors.BlueLight)

        'want to loop through all tornados chosen.
        Me.Cursor = Cursors.WaitCursor
        ' The wait cursor is set before the long drawing loop, and the totals are zeroed so that
        ' showTornado sums only this pass.
        EditShapeFile()
        UserQ.SumTornados = 0
        UserQ.SumInjuries = 0
        UserQ.SumDeaths = 0
        UserQ.SumDamage = 0
        ' Runs once per row, and each call reads one row and advances intRow.
        intRow = 0
        ' The loop bound includes maxrows, so showTornado runs maxrows + 1 times.
        For i As Integer = 0 To maxrows

            showTornado()

        Next
        ' Resetting intRow lets the next pass start from the first row again. The text boxes then
        ' show the totals for this pass only.
        intRow = 0
        txtDamage.Text = UserQ.SumDamage
        txtInjury.Text = UserQ.SumInjuries
        txtDeath.Text = UserQ.SumDeaths
        txtTornadoTotal.Text = UserQ.SumTornados
        Me.Cursor = Cursors.Default
    End Sub

#End Region
End Class
