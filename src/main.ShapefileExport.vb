Imports MapWinGIS

Partial Public Class main
    Inherits System.Windows.Forms.Form


#Region "ShapeFile Edit Methods"

    ''' <summary>
    ''' Builds a point shapefile at a fixed path with one point per entry in oTornadoList and 28
    ''' attribute columns, saves it and adds it to the map as a visible layer. oTornadoList must be
    ''' set, because For Each over Nothing throws. An empty list still yields a file with all
    ''' columns and no shapes.
    ''' </summary>
    Private Sub EditShapeFile()
        Dim shp As Shapefile = New Shapefile
        Dim aField As Field

        aField = New Field

        Dim oTorcol As TornadoInstance
        Dim temp As Boolean
        Dim yearOrd As Long
        Dim numOrd As Long
        Dim stateOrd As Long
        Dim monthOrd As Long
        Dim dayOrd As Long
        Dim tornadoDateOrd As Long
        Dim timeOrd As Long
        Dim zoneOrd As Long
        Dim torCountOrd As Long
        Dim torTypeOrd As Long
        Dim remarksOrd As Long
        Dim numberofstatesOrd As Long
        Dim stateTorOrd As Long
        Dim segmentnumberOrd As Long
        Dim stlatOrd As Long
        Dim stlonOrd As Long
        Dim splatOrd As Long
        Dim splonOrd As Long
        Dim lengthOrd As Long
        Dim ongdOrd As Long
        Dim pathareaOrd As Long
        Dim fareaOrd As Long
        Dim rotationOrd As Long
        Dim widthOrd As Long
        Dim fatalitiesOrd As Long
        Dim injuriesOrd As Long
        Dim damageOrd As Long
        Dim fscaleOrd As Long
        ' Starts at 0 and rises by one per tornado, so shape index and attribute row index stay
        ' equal and rows follow list order.
        Dim cellIndex As Long
        Dim pt1 As Point = New Point
        Dim shape As Shape = New Shape
        ' Every run targets this same path. StartEditingShapes must come before any
        ' EditInsertField or EditInsertShape call. Nothing is written or added to the map when the
        ' shapefile cannot be created.
        temp = shp.CreateNew("c:\temp\tornados2.shp", ShpfileType.SHP_POINT)
        If Not temp Then Exit Sub
        temp = shp.StartEditingShapes(True, Nothing)

        ' add the Year field to the Shapefile
        aField = New Field
        aField.Type = FieldType.INTEGER_FIELD
        aField.Name = "year"
        ' Each ordinal is read from NumFields just before its insert, so every field is appended
        ' at the end. Year gets 0, Num 1, and so on up to FScale at 27. The loop writes cells by
        ' these ordinals, so adding or reordering a field here shifts every later index.
        yearOrd = shp.NumFields
        yearOrd = shp.NumFields
        temp = shp.EditInsertField(aField, yearOrd, Nothing)
        ' add the Num field to the Shapefile
        aField = New Field
        aField.Type = FieldType.INTEGER_FIELD
        aField.Name = "Num"
        numOrd = shp.NumFields
        temp = shp.EditInsertField(aField, numOrd, Nothing)

        ' add the State field to the Shapefile
        aField = New Field
        aField.Type = FieldType.DOUBLE_FIELD
        aField.Name = "State"
        stateOrd = shp.NumFields
        temp = shp.EditInsertField(aField, stateOrd, Nothing)

        ' add the Month field to the Shapefile
        aField = New Field
        aField.Type = FieldType.INTEGER_FIELD
        aField.Name = "Month"
        monthOrd = shp.NumFields
        temp = shp.EditInsertField(aField, monthOrd, Nothing)

        ' add the Day field to the Shapefile
        aField = New Field
        aField.Type = FieldType.INTEGER_FIELD
        aField.Name = "Day"
        dayOrd = shp.NumFields
        temp = shp.EditInsertField(aField, dayOrd, Nothing)

        ' add the TornadoDate field to the Shapefile
        aField = New Field
        aField.Type = FieldType.STRING_FIELD
        aField.Name = "TornadoDate"
        tornadoDateOrd = shp.NumFields
        temp = shp.EditInsertField(aField, tornadoDateOrd, Nothing)

        ' add the Time field to the Shapefile
        aField = New Field
        aField.Type = FieldType.DOUBLE_FIELD
        aField.Name = "Time"
        timeOrd = shp.NumFields
        temp = shp.EditInsertField(aField, timeOrd, Nothing)

        ' add the Zone field to the Shapefile
        aField = New Field
        aField.Type = FieldType.INTEGER_FIELD
        aField.Name = "Zone"
        zoneOrd = shp.NumFields
        temp = shp.EditInsertField(aField, zoneOrd, Nothing)

        ' add the TORCount field to the Shapefile
        aField = New Field
        aField.Type = FieldType.INTEGER_FIELD
        aField.Name = "TorCount"
        torCountOrd = shp.NumFields
        temp = shp.EditInsertField(aField, torCountOrd, Nothing)

        ' add the TorType field to the Shapefile
        aField = New Field
        aField.Type = FieldType.INTEGER_FIELD
        aField.Name = "TorType"
        torTypeOrd = shp.NumFields
        temp = shp.EditInsertField(aField, torTypeOrd, Nothing)

        ' add the Remarks field to the Shapefile
        aField = New Field
        aField.Type = FieldType.INTEGER_FIELD
        aField.Name = "Remarks"
        remarksOrd = shp.NumFields
        temp = shp.EditInsertField(aField, remarksOrd, Nothing)

        ' add the NumberOfStates field to the Shapefile
        aField = New Field
        aField.Type = FieldType.INTEGER_FIELD
        aField.Name = "NumberOfStates"
        numberofstatesOrd = shp.NumFields
        temp = shp.EditInsertField(aField, numberofstatesOrd, Nothing)

        ' add the StateTor field to the Shapefile
        aField = New Field
        aField.Type = FieldType.INTEGER_FIELD
        aField.Name = "StateTor"
        stateTorOrd = shp.NumFields
        temp = shp.EditInsertField(aField, stateTorOrd, Nothing)

        ' add the SegmentNumber field to the Shapefile
        aField = New Field
        aField.Type = FieldType.INTEGER_FIELD
        aField.Name = "SegmentNumber"
        segmentnumberOrd = shp.NumFields
        temp = shp.EditInsertField(aField, segmentnumberOrd, Nothing)

        ' add the StLat field to the Shapefile
        aField = New Field
        aField.Type = FieldType.DOUBLE_FIELD
        aField.Name = "StLat"
        stlatOrd = shp.NumFields
        temp = shp.EditInsertField(aField, stlatOrd, Nothing)

        ' add the StLon field to the Shapefile
        aField = New Field
        aField.Type = FieldType.DOUBLE_FIELD
        aField.Name = "StLon"
        stlonOrd = shp.NumFields
        temp = shp.EditInsertField(aField, stlonOrd, Nothing)

        ' add the SpLat field to the Shapefile
        aField = New Field
        aField.Type = FieldType.DOUBLE_FIELD
        aField.Name = "SpLat"
        splatOrd = shp.NumFields
        temp = shp.EditInsertField(aField, splatOrd, Nothing)

        ' add the SpLon field to the Shapefile
        aField = New Field
        aField.Type = FieldType.DOUBLE_FIELD
        aField.Name = "SpLon"
        splonOrd = shp.NumFields
        temp = shp.EditInsertField(aField, splonOrd, Nothing)

        ' add the Length field to the Shapefile
        aField = New Field
        aField.Type = FieldType.INTEGER_FIELD
        aField.Name = "Length"
        lengthOrd = shp.NumFields
        temp = shp.EditInsertField(aField, lengthOrd, Nothing)

        ' add the Ongd field to the Shapefile
        aField = New Field
        aField.Type = FieldType.INTEGER_FIELD
        aField.Name = "Ongd"
        ongdOrd = shp.NumFields
        temp = shp.EditInsertField(aField, ongdOrd, Nothing)

        ' add the PathArea field to the Shapefile
        aField = New Field
        aField.Type = FieldType.DOUBLE_FIELD
        aField.Name = "PathArea"
        pathareaOrd = shp.NumFields
        temp = shp.EditInsertField(aField, pathareaOrd, Nothing)

        ' add the FArea field to the Shapefile
        aField = New Field
        aField.Type = FieldType.DOUBLE_FIELD
        aField.Name = "FArea"
        fareaOrd = shp.NumFields
        temp = shp.EditInsertField(aField, fareaOrd, Nothing)

        ' add the Rotation field to the Shapefile
        aField = New Field
        aField.Type = FieldType.INTEGER_FIELD
        aField.Name = "Rotation"
        rotationOrd = shp.NumFields
        temp = shp.EditInsertField(aField, rotationOrd, Nothing)

        ' add the Width field to the Shapefile
        aField = New Field
        aField.Type = FieldType.INTEGER_FIELD
        aField.Name = "Width"
        widthOrd = shp.NumFields
        temp = shp.EditInsertField(aField, widthOrd, Nothing)

        ' add the Fatalities field to the Shapefile
        aField = New Field
        aField.Type = FieldType.INTEGER_FIELD
        aField.Name = "Fatalities"
        fatalitiesOrd = shp.NumFields
        temp = shp.EditInsertField(aField, fatalitiesOrd, Nothing)

        ' add the Injuries field to the Shapefile
        aField = New Field
        aField.Type = FieldType.INTEGER_FIELD
        aField.Name = "Injuries"
        injuriesOrd = shp.NumFields
        temp = shp.EditInsertField(aField, injuriesOrd, Nothing)

        ' add the Damage field to the Shapefile
        aField = New Field
        aField.Type = FieldType.INTEGER_FIELD
        aField.Name = "Damage"
        damageOrd = shp.NumFields
        temp = shp.EditInsertField(aField, damageOrd, Nothing)

        ' add the FScale field to the Shapefile
        aField = New Field
        aField.Type = FieldType.INTEGER_FIELD
        aField.Name = "FScale"
        fscaleOrd = shp.NumFields
        temp = shp.EditInsertField(aField, fscaleOrd, Nothing)
        ' Every field is inserted before any shape, so each new row already has all 28 columns.
        For Each oTorcol In oTornadoList
            pt1 = New Point
            ' The point takes the negated start longitude, so a stored StLon of 97.5 plots at x =
            ' -97.5. The StLon column still receives the unnegated 97.5.
            pt1.x = oTorcol.StLon * -1.0
            pt1.y = oTorcol.StLat
            ' A new Point and Shape are made for every record rather than reusing the previous
            ' objects.
            shape = New Shape
            shape.ShapeType = ShpfileType.SHP_POINT
            ' Index 0 makes this the only vertex of the point shape.
            temp = shape.InsertPoint(pt1, 0)
            ' The insert creates the row at cellIndex, so the EditCellValue calls for that row
            ' come after it.
            temp = shp.EditInsertShape(shape, cellIndex)
            temp = shp.EditCellValue(yearOrd, cellIndex, oTorcol.Year)
            temp = shp.EditCellValue(numOrd, cellIndex, oTorcol.Num)
            temp = shp.EditCellValue(stateOrd, cellIndex, oTorcol.State)
            temp = shp.EditCellValue(monthOrd, cellIndex, oTorcol.Month)
            temp = shp.EditCellValue(dayOrd, cellIndex, oTorcol.Day)
            temp = shp.EditCellValue(tornadoDateOrd, cellIndex, oTorcol.TornadoDate)
            temp = shp.EditCellValue(timeOrd, cellIndex, oTorcol.Time)
            temp = shp.EditCellValue(zoneOrd, cellIndex, oTorcol.Zone)
            temp = shp.EditCellValue(torCountOrd, cellIndex, oTorcol.TorCount)
            temp = shp.EditCellValue(torTypeOrd, cellIndex, oTorcol.TorType)
            temp = shp.EditCellValue(remarksOrd, cellIndex, oTorcol.Remarks)
            temp = shp.EditCellValue(numberofstatesOrd, cellIndex, oTorcol.NumberOfStates)
            temp = shp.EditCellValue(stateTorOrd, cellIndex, oTorcol.StateTor)
            temp = shp.EditCellValue(segmentnumberOrd, cellIndex, oTorcol.SegmentNumber)
            temp = shp.EditCellValue(stlatOrd, cellIndex, oTorcol.StLat)
            temp = shp.EditCellValue(stlonOrd, cellIndex, oTorcol.StLon)
            temp = shp.EditCellValue(splatOrd, cellIndex, oTorcol.SpLat)
            temp = shp.EditCellValue(splonOrd, cellIndex, oTorcol.SpLon)
            temp = shp.EditCellValue(lengthOrd, cellIndex, oTorcol.Length)
            temp = shp.EditCellValue(ongdOrd, cellIndex, oTorcol.Ongd)
            temp = shp.EditCellValue(pathareaOrd, cellIndex, oTorcol.PathArea)
            temp = shp.EditCellValue(fareaOrd, cellIndex, oTorcol.FArea)
            temp = shp.EditCellValue(rotationOrd, cellIndex, oTorcol.Rotation)
            temp = shp.EditCellValue(widthOrd, cellIndex, oTorcol.Width)
            temp = shp.EditCellValue(fatalitiesOrd, cellIndex, oTorcol.Fatalities)
            temp = shp.EditCellValue(injuriesOrd, cellIndex, oTorcol.Injuries)
            temp = shp.EditCellValue(damageOrd, cellIndex, oTorcol.Damage)
            temp = shp.EditCellValue(fscaleOrd, cellIndex, oTorcol.FScale)
            ' Incremented only after all cells of this row are written, so the next shape lands
            ' one row further on.
            cellIndex = cellIndex + 1
        Next

        ' The first True keeps the edits and the second also closes table editing. This writes
        ' everything to disk. The file is saved before AddLayer, so the map draws the finished
        ' data.
        temp = shp.StopEditingShapes(True, True, Nothing)
        ' True makes the new layer visible when added.
        AxMap1.AddLayer(shp, True)

    End Sub

#End Region

End Class
