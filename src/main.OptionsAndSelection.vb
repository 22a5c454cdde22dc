' Event handlers for the main map form that connect its option controls to the shared MapPrefs
' settings and to the MapWinGIS map control AxMap1. init fills the state tree, paints the color
' buttons and check boxes from their MapPrefs RGB triples, loads the marker images and creates
' UserQ, so it must run before any handler that uses UserQ or StateNamesList. The color buttons
' write a picked color back into MapPrefs and recolor the map. Most check boxes and track bars
' only store flags or divisors in MapPrefs and do not redraw. A box dragged in selection mode
' passes from SelectBoxFinal into FindNearestTornado, which queries the tornado database and shows
' one message for each matching row.
Imports System
Imports System.IO
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Data.OleDb
Partial Public Class main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts the color picker on the button's current color, writes the result into the
    ''' three-element MapLakeColor array, then shows it on the button before SetAllColors runs.
    ''' </summary>
    Private Sub btnLakesColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLakesColor.Click
        Dim clrColor As Color
        clrColor = getColor(btnLakesColor.BackColor)
        ' GetRGB fills the MapPrefs array in place, so the stored preference holds the new color
        ' before SetAllColors is called.
        GetRGB(clrColor, MapPrefs.MapLakeColor)
        btnLakesColor.BackColor = clrColor
        SetAllColors()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Zoomin()
        AxMap1.CursorMode = MapWinGIS.tkCursorMode.cmZoomIn
        AxMap1.Redraw()
    End Sub

    ''' <summary>
    ''' Same pattern as the lakes button, but for the base map color stored in MapPrefs.MapColor.
    ''' </summary>
    Private Sub btnMapColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMapColor.Click
        Dim clrColor As Color
        clrColor = getColor(btnMapColor.BackColor)
        GetRGB(clrColor, MapPrefs.MapColor)
        btnMapColor.BackColor = clrColor
        SetAllColors()
    End Sub

    Private Sub chkShowPaths_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MapPrefs.ShowTornadoPaths = chkShowPaths.Checked
    End Sub


    ''' <summary>
    ''' setStateNames runs first because the tree loop below reads StateNamesList, and UserQ is only
    ''' created at the end, after which the county handlers can use it.
    ''' </summary>
    Private Sub init()
        setStateNames()
        SetupDomaincolors()
        Dim su As Long
        ' Node 0 is the "All States" master, so each state node added below sits at the same index
        ' as its state code. TreeView1_AfterSelect depends on that layout.
        Dim nodx As TreeNode = New TreeNode("All States", 0, 0)
        ' Add this node to the Tree:
        TreeView1.Nodes.Add(nodx)
        TreeView1.Nodes(0).Checked = True
        ' Each MapPrefs color is an array of red, green and blue at indexes 0, 1 and 2.
        ' Color.FromArgb throws if any part is outside 0 to 255.
        btnColorCities.BackColor = Color.FromArgb(MapPrefs.MapCityColor(0), MapPrefs.MapCityColor(1), MapPrefs.MapCityColor(2))
        btnCountiesColor.BackColor = Color.FromArgb(MapPrefs.MapCountyColor(0), MapPrefs.MapCountyColor(1), MapPrefs.MapCountyColor(2))
        btnMapColor.BackColor = Color.FromArgb(MapPrefs.MapColor(0), MapPrefs.MapColor(1), MapPrefs.MapColor(2))
        btnRiversColor.BackColor = Color.FromArgb(MapPrefs.MapRiverColor(0), MapPrefs.MapRiverColor(1), MapPrefs.MapRiverColor(2))
        btnLakesColor.BackColor = Color.FromArgb(MapPrefs.MapLakeColor(0), MapPrefs.MapLakeColor(1), MapPrefs.MapLakeColor(2))
        btnRoadsColor.BackColor = Color.FromArgb(MapPrefs.MapRoadColor(0), MapPrefs.MapRoadColor(1), MapPrefs.MapRoadColor(2))
        btnFAreaColor.BackColor = Color.FromArgb(MapPrefs.MapFAreaColor(0), MapPrefs.MapFAreaColor(1), MapPrefs.MapFAreaColor(2))

        ' The F-scale boxes start in their own colors. chkF0_CheckedChanged through
        ' chkF5_CheckedChanged later switch a box between this color and the tab background.
        chkF0.BackColor = Color.FromArgb(MapPrefs.F0Color(0), MapPrefs.F0Color(1), MapPrefs.F0Color(2))
        chkF1.BackColor = Color.FromArgb(MapPrefs.F1Color(0), MapPrefs.F1Color(1), MapPrefs.F1Color(2))
        chkF2.BackColor = Color.FromArgb(MapPrefs.F2Color(0), MapPrefs.F2Color(1), MapPrefs.F2Color(2))
        chkF3.BackColor = Color.FromArgb(MapPrefs.F3Color(0), MapPrefs.F3Color(1), MapPrefs.F3Color(2))
        chkF4.BackColor = Color.FromArgb(MapPrefs.F4Color(0), MapPrefs.F4Color(1), MapPrefs.F4Color(2))
        chkF5.BackColor = Color.FromArgb(MapPrefs.F5Color(0), MapPrefs.F5Color(1), MapPrefs.F5Color(2))

        btnMonth0.BackColor = Color.FromArgb(MapPrefs.Month0Color(0), MapPrefs.Month0Color(1), MapPrefs.Month0Color(2))
        btnMonth1.BackColor = Color.FromArgb(MapPrefs.Month1Color(0), MapPrefs.Month1Color(1), MapPrefs.Month1Color(2))
        btnMonth2.BackColor = Color.FromArgb(MapPrefs.Month2Color(0), MapPrefs.Month2Color(1), MapPrefs.Month2Color(2))
        btnMonth3.BackColor = Color.FromArgb(MapPrefs.Month3Color(0), MapPrefs.Month3Color(1), MapPrefs.Month3Color(2))
        btnMonth4.BackColor = Color.FromArgb(MapPrefs.Month4Color(0), MapPrefs.Month4Color(1), MapPrefs.Month4Color(2))
        btnMonth5.BackColor = Color.FromArgb(MapPrefs.Month5Color(0), MapPrefs.Month5Color(1), MapPrefs.Month5Color(2))
        btnMonth6.BackColor = Color.FromArgb(MapPrefs.Month6Color(0), MapPrefs.Month6Color(1), MapPrefs.Month6Color(2))
        btnMonth7.BackColor = Color.FromArgb(MapPrefs.Month7Color(0), MapPrefs.Month7Color(1), MapPrefs.Month7Color(2))
        btnMonth8.BackColor = Color.FromArgb(MapPrefs.Month8Color(0), MapPrefs.Month8Color(1), MapPrefs.Month8Color(2))
        btnMonth9.BackColor = Color.FromArgb(MapPrefs.Month9Color(0), MapPrefs.Month9Color(1), MapPrefs.Month9Color(2))
        btnMonth10.BackColor = Color.FromArgb(MapPrefs.Month10Color(0), MapPrefs.Month10Color(1), MapPrefs.Month10Color(2))
        btnMonth11.BackColor = Color.FromArgb(MapPrefs.Month11Color(0), MapPrefs.Month11Color(1), MapPrefs.Month11Color(2))

        ' The county-names box takes the county line color, which chkCountyPop_Click also
        ' restores.
        chkCountyNames.BackColor = Color.FromArgb(MapPrefs.MapCountyColor(0), MapPrefs.MapCountyColor(1), MapPrefs.MapCountyColor(2))


        ' A TrackBar throws if animRate lies outside its Minimum to Maximum range.
        TrackBar3.Value = MapPrefs.animRate 'sets control to default map animation speed
        grpTornadoDesc.Visible = False
        ' State codes 1 through 53 become nodes. The state code is used both as the node text
        ' index and as the image index.
        For su = 1 To 53
            ' Codes 3, 7, 14 and 43 are added unchecked, and all other codes start checked.
            If Not su = 3 And Not su = 7 And Not su = 14 And Not su = 43 Then
                Dim nod1 As TreeNode
                nod1 = New TreeNode(StateNamesList(su), su, 0)
                nod1.Checked = True
                ' Add this node to the Tree:
                TreeView1.Nodes.Add(nod1)
            Else
                Dim nod1 As TreeNode
                nod1 = New TreeNode(StateNamesList(su), su, 0)
                nod1.Checked = False 'Puerto Rico's Data is not good
                nod1.ForeColor = TreeView1.ForeColor
                ' Add this node to the Tree:
                TreeView1.Nodes.Add(nod1)
            End If
        Next

        ' The marker images are opened from fixed paths on drive C, so those files must exist at
        ' these exact locations.
        imgDamage = New MapWinGIS.ImageClass
        imgInjury = New MapWinGIS.ImageClass
        imgDeath = New MapWinGIS.ImageClass
        imgTornado = New MapWinGIS.ImageClass
        imgIllinois = New MapWinGIS.ImageClass
        imgDamage.Open("C:\tornado\images\dollarsign.bmp", MapWinGIS.ImageType.USE_FILE_EXTENSION)
        imgInjury.Open("C:\tornado\images\injury.gif", MapWinGIS.ImageType.USE_FILE_EXTENSION)
        imgDeath.Open("c:\tornado\images\crossbones.gif", MapWinGIS.ImageType.USE_FILE_EXTENSION)
        imgTornado.Open("c:\tornado\hurr8.gif", MapWinGIS.ImageType.USE_FILE_EXTENSION)
        imgIllinois.Open("C:\tornado\il.jpg")
        UserQ = New UserQuery


    End Sub

    Private Sub chkTornado_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTornado.CheckedChanged
        MapPrefs.ShowTornado = chkTornado.Checked
    End Sub


    Private Sub chkDamage_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDamage.CheckedChanged
        MapPrefs.showDamage = chkDamage.Checked
    End Sub

    Private Sub TornadHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TornadHistory.Click
    End Sub

    ''' <summary>
    ''' Stop differs from Pause: besides stopping the timer, it resets intAnimRate to 1000 and sets
    ''' the direction back to Forward.
    ''' </summary>
    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        intAnimRate = 1000
        intDirection = EnumPlayDirection.Forward
        anim_timer.Stop()
    End Sub

    ''' <summary>
    ''' Only the direction is set before the timer starts. The current animation rate is kept.
    ''' </summary>
    Private Sub btnReverse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReverse.Click
        intDirection = EnumPlayDirection.Reverse
        anim_timer.Start()
    End Sub

    Private Sub btnForward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForward.Click
        intDirection = EnumPlayDirection.Forward
        anim_timer.Start()

    End Sub

    ''' <summary>
    ''' Pause stops the timer but keeps the direction and the rate, so Forward or Reverse resumes
    ''' from the same settings.
    ''' </summary>
    Private Sub btnPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPause.Click
        anim_timer.Stop()
    End Sub

    Private Sub chkShowPaths_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowPaths.CheckedChanged
        MapPrefs.ShowTornadoPaths = chkShowPaths.Checked
    End Sub

    Private Sub chkCityNames_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCityNames.CheckedChanged

    End Sub

    ''' <summary>
    ''' The two pixel corners are turned into map coordinates, the Tornado table is queried for the
    ''' chosen years inside that box, and one message box is shown for each matching row. Thirty
    ''' matches therefore open thirty modal dialogs, one after another.
    ''' </summary>
    Private Sub FindNearestTornado(ByVal dblLocX As Double, ByVal dblLocY As Double, Optional ByVal dblLocX2 As Double = 0, Optional ByVal dblLocY2 As Double = 0)


        Dim connection As New OleDbConnection
        Dim dscmd As OleDbDataAdapter
        Dim sdApp As DataSet = New DataSet
        Dim th As Integer


        Dim intYear, intDate As Integer
        Dim dblStartLat, dblStartLng As Double
        Dim Fscale, Injuries, Fatalities As Integer
        Dim Damage As Integer

        Dim intMonth, intState As Integer
        Dim sqltext As String

        Dim strBuffer As String = ""

        ' PixelToProj's results are kept as they are, so a box smaller than a degree selects
        ' what lies inside it. The SQL and the "Location" line use these values.
        Dim locX, locY, locX2, locY2, locX3, locY3 As Double
        ' The first corner is projected twice, into locX and locY and into locX3 and locY3. Only
        ' locX and locY feed the query and the text.
        AxMap1.PixelToProj(dblLocX, dblLocY, locX, locY)

        AxMap1.PixelToProj(dblLocX2, dblLocY2, locX2, locY2)
        sdApp.Clear()
        ' Get Projections for current preview locations
        AxMap1.PixelToProj(dblLocX, dblLocY, locX3, locY3)
        'write it using these projections

        ' i think the output needs to be negative longitude
        locX = locX * -1

        locX2 = locX2 * -1


        connection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=c:\tornado\tornado2.mdb"

        connection.Open()
        ' The year bounds come from ctrlStartYear and ctrlEndYear and are inclusive on both ends.
        sqltext = "Select * from Tornado where Year >= " & ctrlStartYear.Value & " and Year <= " & ctrlEndYear.Value

        'check drag direction & account for it here
        If Not (locY2 = 0 And locX2 = 0) Then
            ' SelectBoxFinal passes left, top, right and bottom. The top corner therefore gives
            ' the upper latitude bound and the left corner, once negated, gives the upper StLon
            ' bound.
            sqltext = sqltext & " and StLat <= " & locY & " and StLat >= " & locY2 & _
                " and StLon <= " & locX & " and StLon >= " & locX2
        Else
            ' This ±0.3 window is used only when both second-corner values come out as exactly
            ' zero. For example, locY = 40.0 and locX = 89.5 give StLat 39.7 to 40.3 and StLon
            ' 89.2 to 89.8.
            sqltext = sqltext & " and StLat <= " & locY + 0.3 & " and StLat >= " & locY - 0.3 & _
               " and StLon <= " & locX + 0.3 & " and StLon >= " & locX - 0.3
        End If

        dscmd = New OleDbDataAdapter(sqltext, connection)
        dscmd.Fill(sdApp, "Tornado")
        th = sdApp.Tables("Tornado").Rows.Count

        For loopindex As Integer = 0 To th - 1

            ' The displayed coordinates come from the SpLat and SpLon columns, while the query
            ' filters on StLat and StLon.
            dblStartLat = CDbl(sdApp.Tables("Tornado").Rows(loopindex)("SpLat"))
            dblStartLng = CDbl(sdApp.Tables("Tornado").Rows(loopindex)("SpLon"))
            Damage = CInt(sdApp.Tables("Tornado").Rows(loopindex)("Damage"))
            Injuries = CInt(sdApp.Tables("Tornado").Rows(loopindex)("Injuries"))
            Fatalities = CInt(sdApp.Tables("Tornado").Rows(loopindex)("Fatalities"))
            intDate = CInt(sdApp.Tables("Tornado").Rows(loopindex)("Day"))
            intMonth = CInt(sdApp.Tables("Tornado").Rows(loopindex)("Month"))
            intYear = CInt(sdApp.Tables("Tornado").Rows(loopindex)("Year"))
            ' The State column is used directly as an index into StateNamesList, the same coding
            ' the tree nodes use.
            intState = CInt(sdApp.Tables("Tornado").Rows(loopindex)("State"))
            Fscale = CInt(sdApp.Tables("Tornado").Rows(loopindex)("Fscale"))

            If th >= 0 Then
                ' The "Location" line shows the negated X from the query, not the raw projected
                ' value.
                strBuffer = "Location: " & locY & "," & locX & Chr(10)
                strBuffer = strBuffer & "Lift off: " & dblStartLat & "," & dblStartLng & Chr(10)
                strBuffer = strBuffer & "Date: " & intMonth & "/" & intDate & "/" & intYear & Chr(10)
                strBuffer = strBuffer + "State: " + StateNamesList(intState) + Chr(10)
                strBuffer = strBuffer & "Force: " & Fscale & Chr(10)
                strBuffer = strBuffer & "Injuries: " & Injuries & Chr(10)
                strBuffer = strBuffer & "Death: " & Fatalities & Chr(10)
                strBuffer = strBuffer & "Damage: " & Damage & Chr(10)
                MsgBox(strBuffer, MsgBoxStyle.Information, "Date: " & intMonth & "/" & intDate & "/" & intYear)
            End If
        Next

        sdApp = Nothing
        locX2 = 0
        locY2 = 0
        ' The connection is closed only here, so an exception from Fill or from a CInt conversion
        ' on a null column leaves it open.
        connection.Close()



    End Sub


    ''' <summary>
    ''' Checking the box rebuilds the city labels. Unchecking clears the labels on the city layer
    ''' and redraws the map.
    ''' </summary>
    Private Sub chkCityNames_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCityNames.Click

        If chkCityNames.Checked Then
            SetCityLabels()
        Else
            AxMap1.ClearLabels(MapPrefs.hndCities)
            AxMap1.Redraw()
        End If

    End Sub

    Private Sub AxMap1_DblClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AxMap1.DblClick

    End Sub

    ''' <summary>
    ''' The button toggles mouse events on the map. Turning them on also sets selection mode, whose
    ''' drag ends in AxMap1_SelectBoxFinal. Turning them off leaves the cursor mode as it is.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

        If Me.AxMap1.SendMouseDown = False Then
            Me.AxMap1.SendMouseDown = True
            Me.AxMap1.SendMouseUp = True
            Me.AxMap1.CursorMode = MapWinGIS.tkCursorMode.cmSelection
        Else
            Me.AxMap1.SendMouseDown = False
            Me.AxMap1.SendMouseUp = False
        End If

    End Sub

    ''' <summary>
    ''' After every pan or zoom, targ redraws its targets so they follow the new extents.
    ''' </summary>
    Private Sub AxMap1_ExtentsChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AxMap1.ExtentsChanged

        targ.DrawTargets()
    End Sub

    Private Sub txtStartYear_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStartYear.Leave
        ' Both bounds are inclusive. A year outside them, or text that is not a number, turns the
        ' text red and leaves the control unchanged.
        If IsNumeric(txtStartYear.Text) AndAlso CDbl(txtStartYear.Text) >= ctrlStartYear.Minimum AndAlso CDbl(txtStartYear.Text) <= ctrlStartYear.Maximum Then
            ' CInt rounds the text rather than cutting it off, so "1999.6" becomes 2000. The range
            ' check is done on the unrounded value.
            Me.ctrlStartYear.Value = CInt(txtStartYear.Text)
            txtStartYear.ForeColor = Color.Black
        Else
            txtStartYear.ForeColor = Color.Red
        End If
    End Sub

    Private Sub txtStartYear_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStartYear.TextChanged

    End Sub
    Private Sub txtEndYear_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEndYear.Leave
        ' Same inclusive bounds as the start year.
        If IsNumeric(txtEndYear.Text) AndAlso CDbl(txtEndYear.Text) >= ctrlEndYear.Minimum AndAlso CDbl(txtEndYear.Text) <= ctrlEndYear.Maximum Then
            ctrlEndYear.Value = CInt(txtEndYear.Text)
            txtEndYear.ForeColor = Color.Black
        Else
            txtEndYear.ForeColor = Color.Red
        End If
    End Sub
    Private Sub txtEndYear_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEndYear.TextChanged

    End Sub

    ''' <summary>
    ''' The function has an empty body, so callers get the Double default of 0.
    ''' </summary>
    Public Function PixelRadius(ByVal locX As Double, ByVal locY As Double) As Double


    End Function


    Private Sub Button6_Click(ByVal sender As Object, ByVal e As System.EventArgs)


    End Sub


    Private Sub chkInjury_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInjury.CheckedChanged
        MapPrefs.ShowInjury = chkInjury.Checked
    End Sub

    Private Sub chkDeath_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDeath.CheckedChanged
        MapPrefs.ShowDeath = chkDeath.Checked
    End Sub


    Private Sub AxMap1_MouseUpEvent(ByVal sender As System.Object, ByVal e As AxMapWinGIS._DMapEvents_MouseUpEvent) Handles AxMap1.MouseUpEvent

    End Sub

    Private Sub AxMap1_SelectBoxFinal(ByVal sender As System.Object, ByVal e As AxMapWinGIS._DMapEvents_SelectBoxFinalEvent) Handles AxMap1.SelectBoxFinal
        ' The four corners of the dragged box are passed to FindNearestTornado as two pixel
        ' points, which makes the query use the box bounds.
        FindNearestTornado(e.left, e.top, e.right, e.bottom)
    End Sub

    Private Sub tvwTornados_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwTornados.AfterSelect
    End Sub

    ''' <summary>
    ''' The selected item's text is split on spaces, and its third word is split on commas. Element
    ''' 1 of that split is passed first and element 0 second to both ProjToPixel and SetMapCenter.
    ''' </summary>
    Private Sub lstTornados_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstTornados.Click
        Dim selected_index = lstTornados.SelectedIndex
        Dim selected_item As String
        Dim myarray() As String
        Dim myarray2() As String
        Dim lat, lon As Double
        Dim x, y As Double
        Try
            ' With no selection, SelectedIndex is -1, so this line throws. The same happens when
            ' the text has fewer than three words, and in both cases the empty outer Catch ends
            ' the handler quietly.
            selected_item = lstTornados.Items(selected_index).ToString
            myarray = selected_item.Split(" ")
            myarray2 = myarray(2).Split(",")
            ' lat and lon are set only when the third word has more than two comma parts, and
            ' neither is read afterwards.
            If myarray2.Length > 2 Then
                lat = myarray2(1)
                lon = myarray2(0)
            End If
            ' A part that cannot convert to Double, or a missing element 1, lands in this inner
            ' Catch and shows the message instead of failing silently.
            Try
                AxMap1.ProjToPixel(myarray2(1), myarray2(0), x, y)
                SetMapCenter(myarray2(1), myarray2(0))
            Catch
                MsgBox("There was a problem trying to read the coordinates of this tornado. The source file is probably incomplete")
            End Try
        Catch

        End Try

    End Sub

    Private Sub lstTornados_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstTornados.DoubleClick

    End Sub

    Private Sub lstTornados_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lstTornados.ItemCheck


    End Sub

    ''' <summary>
    ''' Each city point gets a gray level equal to its field-8 value divided by the new threshold.
    ''' For example, 30000 / 200 gives gray 150.
    ''' </summary>
    Private Sub trkCityThreashold_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trkCityThreashold.Scroll

        Dim ch, j As Integer
        lblCityPop.Text = "(" & trkCityThreashold.Value & ")"
        MapPrefs.CityIntensity = trkCityThreashold.Value
        For i As Integer = 0 To sfCities.NumShapes - 1
            ' The Double quotient is rounded into the Integer ch before the clamp is applied.
            ch = sfCities.CellValue(8, i) / MapPrefs.CityIntensity
            ' Gray is capped at 255. Values of 50 or less are raised to 10, so for example 5000 /
            ' 200 = 25 draws at 10.
            If ch > 255 Then
                j = 255
            ElseIf ch > 50 Then
                j = ch
            Else : j = 10
            End If
            AxMap1.set_ShapePointColor(MapPrefs.hndCities, i, Convert.ToUInt32(RGB(j, j, j)))
        Next
    End Sub

    Private Sub TreeView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView1.Click

    End Sub

    Private Sub Button5_Click_1(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' The labels are cleared before rebuilding so they do not pile up. Setting Checked in code
    ''' raises CheckedChanged but not Click, so chkCityNames_Click does not rebuild them a second
    ''' time.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        AxMap1.ClearLabels(MapPrefs.hndCities)
        SetCityLabels()
        chkCityNames.Checked = True
    End Sub

    Private Sub TabPage1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage1.Click

    End Sub

    ''' <summary>
    ''' ShowForces index 0 matches F0, and the same holds through F5. A checked box shows its
    ''' F-scale color, while an unchecked box blends into the tab background.
    ''' </summary>
    Private Sub chkF0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkF0.CheckedChanged
        If chkF0.Checked = True Then
            chkF0.BackColor = Color.FromArgb(MapPrefs.F0Color(0), MapPrefs.F0Color(1), MapPrefs.F0Color(2))
            MapPrefs.ShowForces(0) = True
        Else
            chkF0.BackColor = TabPage1.BackColor
            MapPrefs.ShowForces(0) = False
        End If
    End Sub

    Private Sub chkF1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkF1.CheckedChanged
        If chkF1.Checked = True Then
            chkF1.BackColor = Color.FromArgb(MapPrefs.F1Color(0), MapPrefs.F1Color(1), MapPrefs.F1Color(2))
            MapPrefs.ShowForces(1) = True
        Else
            chkF1.BackColor = TabPage1.BackColor
            MapPrefs.ShowForces(1) = False
        End If
    End Sub

    Private Sub chkF2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkF2.CheckedChanged
        If chkF2.Checked = True Then
            chkF2.BackColor = Color.FromArgb(MapPrefs.F2Color(0), MapPrefs.F2Color(1), MapPrefs.F2Color(2))
            MapPrefs.ShowForces(2) = True
        Else
            chkF2.BackColor = TabPage1.BackColor
            MapPrefs.ShowForces(2) = False
        End If
    End Sub

    Private Sub chkF3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkF3.CheckedChanged
        If chkF3.Checked = True Then
            chkF3.BackColor = Color.FromArgb(MapPrefs.F3Color(0), MapPrefs.F3Color(1), MapPrefs.F3Color(2))
            MapPrefs.ShowForces(3) = True
        Else
            chkF3.BackColor = TabPage1.BackColor
            MapPrefs.ShowForces(3) = False
        End If
    End Sub

    Private Sub chkF4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkF4.CheckedChanged
        If chkF4.Checked = True Then
            chkF4.BackColor = Color.FromArgb(MapPrefs.F4Color(0), MapPrefs.F4Color(1), MapPrefs.F4Color(2))
            MapPrefs.ShowForces(4) = True
        Else
            chkF4.BackColor = TabPage1.BackColor
            MapPrefs.ShowForces(4) = False
        End If
    End Sub

    Private Sub chkF5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkF5.CheckedChanged
        If chkF5.Checked = True Then
            chkF5.BackColor = Color.FromArgb(MapPrefs.F5Color(0), MapPrefs.F5Color(1), MapPrefs.F5Color(2))
            MapPrefs.ShowForces(5) = True
        Else
            chkF5.BackColor = TabPage1.BackColor
            MapPrefs.ShowForces(5) = False
        End If

    End Sub

    ''' <summary>
    ''' The handler runs when a node is selected, not when it is checked. It then copies the check
    ''' state of node 0 to every state node, overriding any single choices, including the four codes
    ''' that init left unchecked.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        ' after a state is selected
        Dim old_node As Integer

        If TreeView1.Nodes(0).Checked = False Then

            ' The loop starts at 1 so the "All States" node itself is not touched. Setting Checked
            ' raises AfterCheck rather than AfterSelect, so the loop does not call this handler
            ' again.
            For old_node = 1 To TreeView1.Nodes.Count - 1
                TreeView1.Nodes(old_node).Checked = False
            Next
        Else
            For old_node = 1 To TreeView1.Nodes.Count - 1
                TreeView1.Nodes(old_node).Checked = True
            Next
        End If
    End Sub

    Private Sub chkCountyNames_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCountyNames.Click
        ' The flag is stored in UserQ, which init creates, before the labels are drawn or cleared.
        UserQ.ShowCountyNames = chkCountyNames.Checked
        If chkCountyNames.Checked Then
            SetCountyNames()
        Else
            AxMap1.ClearLabels(MapPrefs.hndCounties)
            AxMap1.Redraw()
        End If
    End Sub

    ''' <summary>
    ''' Both branches call SetCountyPop. Which branch runs depends on chkCountyNames, not on this
    ''' box.
    ''' </summary>
    Private Sub chkCountyPop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCountyPop.Click
        UserQ.ShowCountyPop = chkCountyPop.Checked
        If chkCountyNames.Checked Then
            SetCountyPop()
            chkCountyNames.BackColor = Color.FromArgb(MapPrefs.MapCountyColor(0), MapPrefs.MapCountyColor(1), MapPrefs.MapCountyColor(2))
        Else
            SetCountyPop()
            chkCountyPop.BackColor = TabPage1.BackColor
            AxMap1.Redraw()
        End If
    End Sub

    ''' <summary>
    ''' The divisor is stored in MapPrefs before SetCountyPop is called, so that call runs with the
    ''' new value.
    ''' </summary>
    Private Sub trkCountyThreashold_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trkCountyThreashold.Scroll
        lblCountyPop.Text = "(" & trkCountyThreashold.Value & ")"
        MapPrefs.CountyIntensity = trkCountyThreashold.Value
        SetCountyPop()
    End Sub

    ''' <summary>
    ''' Only the divisor and its "(/n)" label change here. The map is not redrawn.
    ''' </summary>
    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        Me.lblFatals.Text = "(/" & Me.TrackBar1.Value & ")"
        MapPrefs.DeathIntensity = Me.TrackBar1.Value

    End Sub

    Private Sub TrackBar2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar2.Scroll
        Me.lblInjuries.Text = "(/" & Me.TrackBar2.Value & ")"
        MapPrefs.InjuryIntensity = Me.TrackBar2.Value

    End Sub

    ''' <summary>
    ''' Earlier drawings are cleared first so the new selection does not stack on top of the old
    ''' one. The paths flag set by chkShowPaths is passed along.
    ''' </summary>
    Private Sub btnDisplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisplay.Click
        AxMap1.ClearDrawings()
        showTornadosSelected(MapPrefs.ShowTornadoPaths)

    End Sub
End Class
