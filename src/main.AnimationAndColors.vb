' Builds a temporary point shapefile from the rows of the Tornado table, steps the tornado
' animation one row at a time, centres the map on a chosen row, and lets the user pick layer
' colours before reapplying them all. The routines share the form's DataSet ds, the last row index
' maxrows, the cursors intRow and intTourCounter, the layer and drawing handles kept in MapPrefs,
' and the running totals in UserQ. ds must be filled before EditTempFile or either timer runs. The
' MapPrefs layer handles must refer to layers already on AxMap1 before SetAllColors is called.
Imports MapWinGIS
Partial Public Class main
    Inherits System.Windows.Forms.Form

    'Declare variables used throughout the form

    'Public variables
    'Query structure

    Private Sub EditTempFile()
        Dim test As Boolean
        Dim shpTempLayer As Shapefile

        Dim numyear As Long
        Dim numdeaths As Long
        Dim fld As MapWinGIS.Field
        Dim i As Long
        Dim idxMonth As Long
        Dim idxDay As Long
        Dim idDate As Long
        Dim idxRemarks As Long
        Dim idxNStates As Long
        Dim idxRState As Long
        Dim idxStateTor As Long
        Dim idxSegmentNum As Long
        Dim idxBeginLat As Long
        Dim idxBeginLon As Long
        Dim idxEndLat As Long
        Dim idxEndLon As Long
        Dim idxlength As Long
        Dim idxogd As Long
        Dim idxTime As Long
        Dim idxParea As Long
        Dim idxFArea As Long
        Dim idxZone As Long
        Dim idxTorCount As Long
        Dim idxTorType As Long
        Dim idxRotation As Long
        Dim idxWidth As Long
        Dim idxFatal As Long
        Dim idxInjur As Long
        Dim idxDamage As Long
        Dim idxFscale As Long
        Dim intDamage As Integer
        Dim intDeaths As Integer
        Dim intDay As Integer
        Dim intMonth As Integer
        Dim intYear As Integer
        Dim intState As Integer
        Dim lngFscale As Integer
        Dim dblStLat As Double
        Dim dblStLon As Double
        Dim dblSpLat As Double
        Dim dblSpLon As Double

        Dim intInjuries As Integer
        Dim pntTemp As MapWinGIS.Point
        Dim shpNewTornado As MapWinGIS.Shape
        shpTempLayer = New MapWinGIS.Shapefile
        fld = New MapWinGIS.Field
        pntTemp = New MapWinGIS.Point

        shpNewTornado = New MapWinGIS.Shape
        ' The layer is a point shapefile at a fixed path, and every field and shape below is added
        ' while it stays in edit mode until StopEditingShapes.
        test = shpTempLayer.CreateNew("c:\tornado\temp\tornadotemp.shp", ShpfileType.SHP_POINT)
        test = shpTempLayer.StartEditingShapes(True, Nothing)
        fld = New MapWinGIS.Field

        ' Each field is appended at index NumFields, so field indices follow insertion order (year
        ' gets 0, Num gets 1, State gets 2 and so on). The saved index is the column that
        ' EditCellValue writes later.
        fld.Type = FieldType.INTEGER_FIELD
        fld.Name = "year"

        numyear = shpTempLayer.NumFields

        numyear = shpTempLayer.NumFields
        test = shpTempLayer.EditInsertField(fld, numyear, Nothing)


        fld = New MapWinGIS.Field

        fld.Type = FieldType.INTEGER_FIELD
        fld.Name = "Num"
        numdeaths = shpTempLayer.NumFields
        test = shpTempLayer.EditInsertField(fld, numdeaths, Nothing)

        fld = New MapWinGIS.Field
        fld.Type = FieldType.DOUBLE_FIELD
        fld.Name = "State"
        idxRState = shpTempLayer.NumFields
        test = shpTempLayer.EditInsertField(fld, idxRState, Nothing)

        fld = New MapWinGIS.Field
        fld.Type = FieldType.INTEGER_FIELD
        fld.Name = "Month"
        idxMonth = shpTempLayer.NumFields
        test = shpTempLayer.EditInsertField(fld, idxMonth, Nothing)

        fld = New MapWinGIS.Field
        fld.Type = FieldType.INTEGER_FIELD
        fld.Name = "Day"
        idxDay = shpTempLayer.NumFields
        test = shpTempLayer.EditInsertField(fld, idxDay, Nothing)

        fld = New MapWinGIS.Field
        fld.Type = FieldType.STRING_FIELD
        fld.Name = "TornadoDate"
        idDate = shpTempLayer.NumFields
        test = shpTempLayer.EditInsertField(fld, idDate, Nothing)

        fld = New MapWinGIS.Field
        fld.Type = FieldType.DOUBLE_FIELD
        fld.Name = "Time"
        idxTime = shpTempLayer.NumFields
        test = shpTempLayer.EditInsertField(fld, idxTime, Nothing)

        fld = New MapWinGIS.Field
        fld.Type = FieldType.INTEGER_FIELD
        fld.Name = "Zone"
        idxZone = shpTempLayer.NumFields
        test = shpTempLayer.EditInsertField(fld, idxZone, Nothing)

        fld = New MapWinGIS.Field
        fld.Type = FieldType.INTEGER_FIELD
        fld.Name = "TorCount"
        idxTorCount = shpTempLayer.NumFields
        test = shpTempLayer.EditInsertField(fld, idxTorCount, Nothing)

        fld = New MapWinGIS.Field
        fld.Type = FieldType.INTEGER_FIELD
        fld.Name = "TorType"
        idxTorType = shpTempLayer.NumFields
        test = shpTempLayer.EditInsertField(fld, idxTorType, Nothing)

        fld = New MapWinGIS.Field
        fld.Type = FieldType.INTEGER_FIELD
        fld.Name = "Remarks"
        idxRemarks = shpTempLayer.NumFields
        test = shpTempLayer.EditInsertField(fld, idxRemarks, Nothing)

        fld = New MapWinGIS.Field
        fld.Type = FieldType.INTEGER_FIELD
        fld.Name = "NumberOfStates"
        idxNStates = shpTempLayer.NumFields
        test = shpTempLayer.EditInsertField(fld, idxNStates, Nothing)

        fld = New MapWinGIS.Field
        fld.Type = FieldType.INTEGER_FIELD
        fld.Name = "StateTor"
        idxStateTor = shpTempLayer.NumFields
        test = shpTempLayer.EditInsertField(fld, idxStateTor, Nothing)

        fld = New MapWinGIS.Field
        fld.Type = FieldType.INTEGER_FIELD
        fld.Name = "SegmentNumber"
        idxSegmentNum = shpTempLayer.NumFields
        test = shpTempLayer.EditInsertField(fld, idxSegmentNum, Nothing)

        fld = New MapWinGIS.Field
        fld.Type = FieldType.DOUBLE_FIELD
        fld.Name = "StLat"
        idxBeginLat = shpTempLayer.NumFields
        test = shpTempLayer.EditInsertField(fld, idxBeginLat, Nothing)

        fld = New MapWinGIS.Field
        fld.Type = FieldType.DOUBLE_FIELD
        fld.Name = "StLon"
        idxBeginLon = shpTempLayer.NumFields
        test = shpTempLayer.EditInsertField(fld, idxBeginLon, Nothing)

        fld = New MapWinGIS.Field
        fld.Type = FieldType.DOUBLE_FIELD
        fld.Name = "SpLat"
        idxEndLat = shpTempLayer.NumFields
        test = shpTempLayer.EditInsertField(fld, idxEndLat, Nothing)

        fld = New MapWinGIS.Field
        fld.Type = FieldType.DOUBLE_FIELD
        fld.Name = "SpLon"
        idxEndLon = shpTempLayer.NumFields
        test = shpTempLayer.EditInsertField(fld, idxEndLon, Nothing)

        fld = New MapWinGIS.Field
        fld.Type = FieldType.INTEGER_FIELD
        fld.Name = "Length"
        idxlength = shpTempLayer.NumFields
        test = shpTempLayer.EditInsertField(fld, idxlength, Nothing)

        fld = New MapWinGIS.Field
        fld.Type = FieldType.INTEGER_FIELD
        fld.Name = "Ongd"
        idxogd = shpTempLayer.NumFields
        test = shpTempLayer.EditInsertField(fld, idxogd, Nothing)

        fld = New MapWinGIS.Field
        fld.Type = FieldType.DOUBLE_FIELD
        fld.Name = "PathArea"
        idxParea = shpTempLayer.NumFields
        test = shpTempLayer.EditInsertField(fld, idxParea, Nothing)

        fld = New MapWinGIS.Field
        fld.Type = FieldType.DOUBLE_FIELD
        fld.Name = "FArea"
        idxFArea = shpTempLayer.NumFields
        test = shpTempLayer.EditInsertField(fld, idxFArea, Nothing)

        fld = New MapWinGIS.Field
        fld.Type = FieldType.INTEGER_FIELD
        fld.Name = "Rotation"
        idxRotation = shpTempLayer.NumFields
        test = shpTempLayer.EditInsertField(fld, idxRotation, Nothing)

        fld = New MapWinGIS.Field
        fld.Type = FieldType.INTEGER_FIELD
        fld.Name = "Width"
        idxWidth = shpTempLayer.NumFields
        test = shpTempLayer.EditInsertField(fld, idxWidth, Nothing)

        fld = New MapWinGIS.Field
        fld.Type = FieldType.INTEGER_FIELD
        fld.Name = "Fatalities"
        idxFatal = shpTempLayer.NumFields
        test = shpTempLayer.EditInsertField(fld, idxFatal, Nothing)

        fld = New MapWinGIS.Field
        fld.Type = FieldType.INTEGER_FIELD
        fld.Name = "Injuries"
        idxInjur = shpTempLayer.NumFields
        test = shpTempLayer.EditInsertField(fld, idxInjur, Nothing)

        fld = New MapWinGIS.Field
        fld.Type = FieldType.INTEGER_FIELD
        fld.Name = "Damage"
        idxDamage = shpTempLayer.NumFields
        test = shpTempLayer.EditInsertField(fld, idxDamage, Nothing)

        fld = New MapWinGIS.Field
        fld.Type = FieldType.INTEGER_FIELD
        fld.Name = "FScale"
        idxFscale = shpTempLayer.NumFields
        test = shpTempLayer.EditInsertField(fld, idxFscale, Nothing)

        ' The loop runs to maxrows inclusive, so maxrows is treated as the last row index and not
        ' a row count.
        For i = 0 To maxrows
            ' Row i of the table becomes shape i. Each row is wrapped in its own Try, so a value
            ' that cannot be converted (a DBNull in a numeric column, for example) ends that row's
            ' writes and the loop carries on with the next i.
            Try
                dblStLat = ds.Tables("Tornado").Rows(i).Item("StLat")
                dblStLon = ds.Tables("Tornado").Rows(i).Item("StLon")
                dblSpLat = ds.Tables("Tornado").Rows(i).Item("SpLat")
                dblSpLon = ds.Tables("Tornado").Rows(i).Item("SpLon")
                intDamage = ds.Tables("Tornado").Rows(i).Item("Damage")
                intInjuries = ds.Tables("Tornado").Rows(i).Item("Injuries")
                intDeaths = ds.Tables("Tornado").Rows(i).Item("Fatalities")
                intDay = ds.Tables("Tornado").Rows(i).Item("Day")
                intMonth = ds.Tables("Tornado").Rows(i).Item("Month")
                intYear = ds.Tables("Tornado").Rows(i).Item("Year")
                intState = ds.Tables("Tornado").Rows(i).Item("State")
                lngFscale = ds.Tables("Tornado").Rows(i).Item("FScale")
                ' A new Point and Shape are created for every row, so each inserted shape owns its
                ' own objects.
                pntTemp = New MapWinGIS.Point
                ' The map x is the negated start longitude and the map y is the start latitude, so
                ' StLon 97.5 is placed at x = -97.5. The StLon cell keeps the value as read,
                ' without the negation. chunkTimer_Tick negates in the same way, so both routines
                ' place a row at the same map position.
                pntTemp.x = (dblStLon * -1)
                pntTemp.y = dblStLat

                shpNewTornado = New MapWinGIS.Shape
                ' Type 1 is the point type, which matches the SHP_POINT layer created above.
                shpNewTornado.ShapeType = 1

                ' Each shape holds a single point at vertex index 0.
                test = shpNewTornado.InsertPoint(pntTemp, 0)
                test = shpTempLayer.EditInsertShape(shpNewTornado, i)

                ' Only the year, state, month, day, coordinates, fatalities, injuries, damage and
                ' F-scale cells are written. The other fields keep whatever the shapefile gives a
                ' new record.
                test = shpTempLayer.EditCellValue(numyear, i, intYear)

                test = shpTempLayer.EditCellValue(idxRState, i, intState)
                test = shpTempLayer.EditCellValue(idxMonth, i, intMonth)
                test = shpTempLayer.EditCellValue(idxDay, i, intDay)

                test = shpTempLayer.EditCellValue(idxBeginLat, i, dblStLat)
                test = shpTempLayer.EditCellValue(idxBeginLon, i, dblStLon)
                test = shpTempLayer.EditCellValue(idxEndLat, i, dblSpLat)
                test = shpTempLayer.EditCellValue(idxEndLon, i, dblSpLon)
                test = shpTempLayer.EditCellValue(idxFatal, i, intDeaths)
                test = shpTempLayer.EditCellValue(idxInjur, i, intInjuries)
                test = shpTempLayer.EditCellValue(idxDamage, i, intDamage)
                test = shpTempLayer.EditCellValue(idxFscale, i, lngFscale)

            Catch
            End Try
        Next i

        ' Editing is stopped before the layer is added to the map. The returned layer handle is
        ' kept in MapPrefs.hndEditLayer, and the point colour and size are then set through that
        ' handle.
        test = shpTempLayer.StopEditingShapes(True, True, Nothing)
        MapPrefs.hndEditLayer = AxMap1.AddLayer(shpTempLayer, True)
        ' RGB packs the channels as red + green*256 + blue*65536, so white is 16777215. That value
        ' is non-negative, so the conversion to UInt32 cannot overflow.
        AxMap1.set_ShapeLayerPointColor(MapPrefs.hndEditLayer, Convert.ToUInt32(RGB(255, 255, 255)))
        AxMap1.set_ShapeLayerPointSize(MapPrefs.hndEditLayer, 5)

    End Sub


    Public Sub showEachTornado(ByRef wholepath As Boolean, ByVal direction As Short)

        ' Each call asks AxMap1 for five new spatially referenced drawing layers and stores their
        ' handles in MapPrefs, replacing the handles stored by the previous call.
        MapPrefs.hndDrawTornado = AxMap1.NewDrawing(MapWinGIS.tkDrawReferenceList.dlSpatiallyReferencedList)
        MapPrefs.hndDrawTornadoPath = AxMap1.NewDrawing(MapWinGIS.tkDrawReferenceList.dlSpatiallyReferencedList)
        MapPrefs.hndDrawDamage = AxMap1.NewDrawing(MapWinGIS.tkDrawReferenceList.dlSpatiallyReferencedList)
        MapPrefs.hndDrawInjury = AxMap1.NewDrawing(MapWinGIS.tkDrawReferenceList.dlSpatiallyReferencedList)
        MapPrefs.hndDrawFatals = AxMap1.NewDrawing(MapWinGIS.tkDrawReferenceList.dlSpatiallyReferencedList)
        ' The totals are zeroed before showTornado runs, so the text boxes below show only what
        ' this call adds to UserQ.
        UserQ.SumTornados = 0
        UserQ.SumInjuries = 0
        UserQ.SumDeaths = 0
        UserQ.SumDamage = 0
        ' showTornado shows row intRow and moves intRow on to the next one, so a step back passes
        ' over the row just shown.
        If direction <> EnumPlayDirection.Forward Then
            ' For example, once row 5 has been shown intRow is 6, and a backward step sets it to
            ' 4. A backward step from row 0 makes intRow negative, which takes the reset branch
            ' below.
            intRow = intRow - 2
        End If

        ' Rows 0 to maxrows are drawn. Stepping past either end clears the drawings and resets
        ' intRow to 0, so the next forward step starts again at row 0. Example: with maxrows = 10,
        ' a forward step after row 10 clears the map and leaves intRow at 0.
        If intRow <= maxrows And intRow >= 0 Then
            showTornado()
            txtTornadoTotal.Text = UserQ.SumTornados
            txtDamage.Text = UserQ.SumDamage
            txtInjury.Text = UserQ.SumInjuries
            txtDeath.Text = UserQ.SumDeaths
        Else
            AxMap1.ClearDrawings()
            intRow = 0
        End If
    End Sub
    Public Sub showChunkTornado()

    End Sub

    ''' <summary>
    ''' Starting chunkTimer makes chunkTimer_Tick run on every tick until the timer is stopped
    ''' elsewhere.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        chunkTimer.Start()

    End Sub
    Private Sub chunkTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chunkTimer.Tick
        Dim lat, lon As Double
        Dim pixelx, pixely As Double
        Dim endLat, endLon As Double
        Dim state As Integer
        Dim fujita As Integer
        Dim damage As Integer
        Dim injury As Integer
        Dim deaths As Integer
        Dim day As Integer
        Dim month As Integer
        Dim year As Integer
        Dim width As Integer
        Dim farea As Double

        ' intTourCounter must be a valid row index into the Tornado table, so with no rows there
        ' is nothing to centre on. This handler reads it but does not change it.
        If intTourCounter > maxrows Then Exit Sub
        ' Each Item value is converted implicitly to Double or Integer. There is no Try here,
        ' unlike the loop in EditTempFile, so a DBNull or non-numeric cell raises an exception out
        ' of the tick handler.
        lat = ds.Tables("Tornado").Rows(intTourCounter).Item("StLat")
        lon = ds.Tables("Tornado").Rows(intTourCounter).Item("StLon")

        endLat = ds.Tables("Tornado").Rows(intTourCounter).Item("SpLat")
        endLon = ds.Tables("Tornado").Rows(intTourCounter).Item("SpLon")
        damage = ds.Tables("Tornado").Rows(intTourCounter).Item("Damage")
        injury = ds.Tables("Tornado").Rows(intTourCounter).Item("Injuries")
        deaths = ds.Tables("Tornado").Rows(intTourCounter).Item("Fatalities")
        day = ds.Tables("Tornado").Rows(intTourCounter).Item("Day")
        month = ds.Tables("Tornado").Rows(intTourCounter).Item("Month")
        year = ds.Tables("Tornado").Rows(intTourCounter).Item("Year")
        state = ds.Tables("Tornado").Rows(intTourCounter).Item("State")
        fujita = ds.Tables("Tornado").Rows(intTourCounter).Item("FScale")
        farea = ds.Tables("Tornado").Rows(intTourCounter).Item("FArea")
        width = ds.Tables("Tornado").Rows(intTourCounter).Item("Width")
        width = ds.Tables("Tornado").Rows(intTourCounter).Item("Length")
        ' Longitude is negated the same way as in the point layer, and the map is centred on
        ' that map position.
        AxMap1.ProjToPixel((lon * -1), lat, pixelx, pixely)
        SetMapCenter((lon * -1), lat)


    End Sub

    ''' <summary>
    ''' Each tick moves the animation one row in the direction held in intDirection. The wholepath
    ''' argument is passed as False.
    ''' </summary>
    Private Sub anim_timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles anim_timer.Tick

        showEachTornado(False, intDirection)
        If chkLocateTornado.Checked = True Then
            ' Count - 1 picks the last entry. With an empty list this gives -1, which clears the
            ' selection instead of throwing.
            lstTornados.SelectedIndex = lstTornados.Items.Count - 1
        End If
    End Sub

    ''' <summary>
    ''' If the dialog is cancelled, getColor returns the button's current colour. The preference is
    ''' then rewritten with the same values and SetAllColors reapplies unchanged colours.
    ''' </summary>
    Private Sub btnColorCities_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColorCities.Click
        Dim cNewColor As Color
        cNewColor = getColor(btnColorCities.BackColor)
        ' GetRGB receives the chosen colour and the city colour array. SetAllColors reads elements
        ' 0, 1 and 2 of that array as red, green and blue.
        GetRGB(cNewColor, MapPrefs.MapCityColor)
        ' The button's BackColor serves as the stored swatch, and it seeds the dialog the next
        ' time the button is clicked.
        btnColorCities.BackColor = cNewColor
        SetAllColors()
    End Sub

    Private Function getColor(ByRef cOriginal As Color) As Color
        ' This routine returns a user specified color from the
        ' dialog box. The dialog box will be seeded with the color
        ' provided (cOriginal). If the user hits cancel, the function
        ' will return the original color.
        Dim cd As New ColorDialog()
        ' AllowFullOpen enables the custom-colour section of the dialog, and AnyColor lets it show
        ' every available colour.
        cd.AllowFullOpen = True
        cd.AnyColor = True
        cd.Color = cOriginal

        If cd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Return cd.Color
        End If

        Return cOriginal
    End Function
    Private Sub SetAllColors()
        Dim cname As String
        Dim lngColor As Integer


        'Returns a long that has the decimal equivalent of hex color value (&H00FFFFFF&)
        For x = 0 To sfWorld.NumShapes - 1
            cname = sfWorld.CellValue(2, x)
            AxMap1.set_ShapeFillColor(MapPrefs.hndWorld, x, 4)
        Next
        'reset the state colors
        SetupDomaincolors()
        ' Each preference array holds red, green and blue in elements 0 to 2 and is packed with
        ' RGB. For example, (0, 128, 255) becomes 0 + 128*256 + 255*65536 = 16744448.
        lngColor = Convert.ToUInt32(RGB(MapPrefs.MapColor(0), MapPrefs.MapColor(1), MapPrefs.MapColor(2)))
        AxMap1.set_ShapeLayerFillColor(MapPrefs.hndWorld, lngColor)
        'Cities
        lngColor = Convert.ToUInt32(RGB(MapPrefs.MapCityColor(0), MapPrefs.MapCityColor(1), MapPrefs.MapCityColor(2)))
        ' The city colour is used for fill, line and point colour alike, while city labels are
        ' always set to white whatever colour is picked.
        AxMap1.set_ShapeLayerFillColor(MapPrefs.hndCities, lngColor)
        AxMap1.set_ShapeLayerLineColor(MapPrefs.hndCities, lngColor)
        AxMap1.set_ShapeLayerPointColor(MapPrefs.hndCities, lngColor)
        AxMap1.LabelColor(MapPrefs.hndCities, Convert.ToUInt32(RGB(255, 255, 255)))
        'counties
        lngColor = Convert.ToUInt32(RGB(MapPrefs.MapCountyColor(0), MapPrefs.MapCountyColor(1), MapPrefs.MapCountyColor(2)))
        ' Counties get only a line colour, and lakes below get only a fill colour.
        AxMap1.set_ShapeLayerLineColor(MapPrefs.hndCounties, lngColor)
        'rivers
        lngColor = Convert.ToUInt32(RGB(MapPrefs.MapRiverColor(0), MapPrefs.MapRiverColor(1), MapPrefs.MapRiverColor(2)))
        AxMap1.set_ShapeLayerLineColor(MapPrefs.hndRivers, lngColor)
        'lakes
        lngColor = Convert.ToUInt32(RGB(MapPrefs.MapLakeColor(0), MapPrefs.MapLakeColor(1), MapPrefs.MapLakeColor(2)))
        AxMap1.set_ShapeLayerFillColor(MapPrefs.hndLakes, lngColor)
        'roads
        lngColor = Convert.ToUInt32(RGB(MapPrefs.MapRoadColor(0), MapPrefs.MapRoadColor(1), MapPrefs.MapRoadColor(2)))
        ' Roads use the chosen colour for both fill and line, with a double-solid-plus-dash
        ' stipple at width 0.2.
        AxMap1.set_ShapeLayerFillColor(MapPrefs.hndRoads, lngColor)
        AxMap1.set_ShapeLayerLineStipple(MapPrefs.hndRoads, MapWinGIS.tkLineStipple.lsDoubleSolidPlusDash)
        AxMap1.set_ShapeLayerLineWidth(MapPrefs.hndRoads, 0.2)
        AxMap1.set_ShapeLayerLineColor(MapPrefs.hndRoads, lngColor)
    End Sub

    ''' <summary>
    ''' The county, road and river buttons follow the same sequence as the city button, each with
    ''' its own MapPrefs colour array. SetAllColors recolours every layer, not just the one that
    ''' changed.
    ''' </summary>
    Private Sub btnCountiesColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCountiesColor.Click
        Dim cNewColor As Color
        cNewColor = getColor(btnCountiesColor.BackColor)
        GetRGB(cNewColor, MapPrefs.MapCountyColor)
        btnCountiesColor.BackColor = cNewColor
        SetAllColors()
    End Sub

    Private Sub btnRoadsColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRoadsColor.Click
        Dim cNewColor As Color
        cNewColor = getColor(btnRoadsColor.BackColor)
        GetRGB(cNewColor, MapPrefs.MapRoadColor)
        btnRoadsColor.BackColor = cNewColor
        SetAllColors()
    End Sub

    Private Sub btnRiversColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRiversColor.Click
        Dim cNewColor As Color
        cNewColor = getColor(btnRiversColor.BackColor)
        GetRGB(cNewColor, MapPrefs.MapRiverColor)
        btnRiversColor.BackColor = cNewColor
        SetAllColors()
    End Sub


End Class
