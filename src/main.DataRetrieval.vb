' Loads tornado records and turns the user's filter choices into map data for the main form.
' GetFile reads a comma-separated tornado file into oTornadoList and then calls EditShapeFile. The
' database path works in a fixed order: getSelectedTornadosSQL builds a query from UserQ and the
' form's controls, Pulldata fills the shared dataset ds and sets maxrows, and showTornadosSelected
' is called last. GeoDesic produces intermediate points between two geographic points. The
' remaining handlers keep year text boxes in step with their sliders, toggle map layers and start
' the playback timer.
Imports MapWinGIS
Imports System.Math
Imports System.Data.OleDb

Partial Public Class main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns Nothing in every case. The parsed records are left in oTornadoList, and
    ''' EditShapeFile runs once after the whole file has been read.
    ''' </summary>
    Private Function GetFile(ByVal strFileToOpen As String)
        ' This function reads in the text file and fills a collection 
        ' of objects (type Tornado) 

        Dim Line As String

        Dim LineValues() As String 'Will contain one line from the tornado file, split up



        ' Create a new stream to read from a file
        Dim objReader As New System.IO.StreamReader(strFileToOpen)

        ' The loop ends through the Catch. At end of file ReadLine returns Nothing, Split on
        ' Nothing throws, the Catch runs, and then Loop Until sees Nothing and exits.
        Do

            ' Read a line and put it into a Tornado object
            Try
                Line = objReader.ReadLine
                ' This is a plain comma split with no quote handling, so a comma inside a quoted
                ' field shifts every later column; ParseLine is the quote-aware splitter.
                LineValues = Line.Split(","c)

                'Iterate over Tornado object fields positioning the appropriate data in them
                oTornado.Year = CInt(CDbl(LineValues(0)))
                oTornado.Num = CInt(LineValues(1))
                ' Year, State and Time go through CDbl before CInt, so text such as "1950.0" is
                ' accepted; CInt then rounds to the nearest integer, with halves going to the even
                ' value.
                oTornado.State = CInt(CDbl(LineValues(2)))
                oTornado.Month = CInt(LineValues(3))
                oTornado.Day = CInt(LineValues(4))
                ' Column 5 is not read, so each field from Time onward is taken from its own fixed
                ' column, 6 through 34.
                oTornado.Time = CInt(CDbl(LineValues(6)))
                oTornado.Zone = CInt(LineValues(7))
                oTornado.TorCount = CInt(LineValues(8))
                oTornado.TorType = CInt(LineValues(9))
                oTornado.Remarks = CInt(LineValues(10))
                oTornado.NumberOfStates = CInt(LineValues(11))
                oTornado.StateTor = CInt(LineValues(12))
                oTornado.SegmentNumber = CInt(LineValues(13))
                oTornado.StLat = CDbl(LineValues(14))
                oTornado.StLon = CDbl(LineValues(15))
                oTornado.SpLat = CDbl(LineValues(16))
                oTornado.SpLon = CDbl(LineValues(17))
                oTornado.Length = CInt(LineValues(18))
                oTornado.Ongd = CInt(LineValues(19))
                oTornado.PathArea = CDbl(LineValues(20))
                oTornado.FArea = CDbl(LineValues(21))
                oTornado.Rotation = CInt(LineValues(22))
                oTornado.Width = CInt(LineValues(23))
                oTornado.Fatalities = CInt(LineValues(24))
                oTornado.Injuries = CInt(LineValues(25))
                oTornado.Damage = CInt(LineValues(26))
                oTornado.FIPSFirstCounty = CInt(LineValues(27))
                oTornado.FIPSSecondCounty = CInt(LineValues(28))
                oTornado.FIPSThirdCounty = CInt(LineValues(29))
                oTornado.FipsFourthCounty = CInt(LineValues(30))
                oTornado.FScale = CInt(LineValues(31))
                oTornado.DPI = CInt(LineValues(32))
                oTornado.Blank = CInt(LineValues(33))
                oTornado.Code = CInt(LineValues(34))

                ' A fresh instance is created after each Add so that every list entry is a
                ' separate object. In the Catch, a line that fails any conversion or has fewer
                ' than 35 columns is dropped along with its partly filled object.
                oTornadoList.Add(oTornado)
                oTornado = New TornadoInstance

            Catch
                'Somthing is wrong with the data, so jsut skip it...
                oTornado = New TornadoInstance
            End Try

        Loop Until Line Is Nothing
        objReader.Close()

        EditShapeFile()

        Return Nothing

    End Function

    Private Shared Function ParseLine(ByVal oneLine As String) As String()
        ' Splits only on commas followed by an even number of double quotes up to the end of the
        ' line, which means commas outside quotes. Quote characters stay in the fields, and a
        ' doubled quote counts as two, which keeps the parity unchanged.
        Dim pattern As String = ",(?=(?:[^""]*""[^""]*"")*(?![^""]*""))"
        Dim myRegEx As New System.Text.RegularExpressions.Regex(pattern)
        Return myRegEx.Split(oneLine)
    End Function

    ''' <summary>
    ''' Console check for ParseLine: it splits a sample line with quoted, inner-quoted and empty
    ''' fields, then prints each field's index with the field text in brackets.
    ''' </summary>
    Private Shared Sub ParseCSV()
        ' Test quotes and whitespace
        Dim oneLine As String = "" & Chr(34) & "quoted" & Chr(34) & ",nonquoted," & Chr(34) & "comma, " & Chr(34) & Chr(34) & "inner-quoted-comma" & Chr(34) & Chr(34) & ", chamelean" & Chr(34) & ",,after-empty"
        Dim testParse() As String = ParseLine(oneLine)
        Dim i As Integer

        For i = 0 To testParse.Length - 1
            System.Console.WriteLine(i & "  [" & testParse(i) & "]")
        Next i

    End Sub

    ' Adds a new Tornado Path from two points (even intervals latitude?
    Public Function AddTornado(ByVal ptStart As MapWinGIS.Point, ByVal ptEnd As MapWinGIS.Point, ByVal numPoints As Integer) As MapWinGIS.Point()
        Dim newPts(numPoints) As MapWinGIS.Point
        Dim pSphere As Point = New MapWinGIS.Point

    End Function


    ' Gets a GeoDesic (great arc circle) between two points
    Public Function GeoDesic(ByVal ptStart As MapWinGIS.Point, ByVal ptEnd As MapWinGIS.Point, _
    ByVal numPoints As Integer) As MapWinGIS.Point()
        ' Returns numPoints + 1 points, from index 0 through numPoints, and both endpoints are
        ' included. numPoints must be at least 1, because it is used as a divisor below. Point x
        ' is taken as longitude and y as latitude, in degrees.
        Dim i As Integer
        Dim kappa As Double
        Dim newPts(numPoints) As MapWinGIS.Point
        Dim vecStart As Point = New PointClass
        Dim vecEnd As Point = New PointClass
        Dim pTemp As Point

        ' The conversion works on copies, so the caller's points keep their degrees.
        ptStart = New PointClass With {.x = ptStart.x, .y = ptStart.y}
        ptEnd = New PointClass With {.x = ptEnd.x, .y = ptEnd.y}

        'Convert from degrees to radians
        ptStart.x = ptStart.x * 3.14159 / 180
        ptStart.y = ptStart.y * 3.14159 / 180
        ptEnd.x = ptEnd.x * 3.14159 / 180
        ptEnd.y = ptEnd.y * 3.14159 / 180

        'Convert Spherical to Cartesian
        vecStart.x = 6378 * Cos(ptStart.x) * Cos(ptStart.y)
        ' Places each point on a sphere of radius 6378 centred at the origin, with Z toward
        ' latitude 90.
        vecStart.y = 6378 * Sin(ptStart.x) * Cos(ptStart.y)
        vecStart.Z = 6378 * Sin(ptStart.y)

        vecEnd.x = 6378 * Cos(ptEnd.x) * Cos(ptEnd.y)
        vecEnd.y = 6378 * Sin(ptEnd.x) * Cos(ptEnd.y)
        vecEnd.Z = 6378 * Sin(ptEnd.y)

        For i = 0 To numPoints
            pTemp = New PointClass
            ' Moves linearly along the straight chord between the two Cartesian points, so the
            ' intermediate points lie inside the sphere.
            pTemp.x = vecStart.x + i * (vecEnd.x - vecStart.x) / numPoints    ' Add points to the List
            pTemp.y = vecStart.y + i * (vecEnd.y - vecStart.y) / numPoints
            pTemp.Z = vecStart.Z + i * (vecEnd.Z - vecStart.Z) / numPoints

            'I thought this was to scale the vector...not positive
            kappa = 6378 / Sqrt((pTemp.x ^ 2 + pTemp.y ^ 2 + pTemp.Z ^ 2))
            ' kappa stretches the chord point back out to radius 6378. Example: from (0,0) to
            ' (90,0) with numPoints 2, i = 1 gives (3189, 3189, 0) with length 4510.1, so kappa is
            ' about 1.4142, which gives (4510, 4510, 0).
            pTemp.x = pTemp.x * kappa
            pTemp.y = pTemp.y * kappa
            pTemp.Z = pTemp.Z * kappa

            'Reproject the point back to Geographic
            newPts(i) = New PointClass
            ' Atan2 gives longitude in the range -180 to 180, and Asin of Z over the radius gives
            ' latitude. For the example above, the result is longitude 45 and latitude 0.
            newPts(i).x = Atan2(pTemp.y, pTemp.x) * 180 / 3.14159
            newPts(i).y = Asin(pTemp.Z / 6378) * 180 / 3.14159

        Next

        Return newPts

    End Function

    Private Sub btnGetFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' CInt throws on non-numeric text, so both boxes must hold whole numbers before the query
        ' is built.
        UserQ.StartYear = CInt(txtStartYear.Text)
        UserQ.EndYear = CInt(txtEndYear.Text)
        ' The query must be run before showTornadosSelected, because that call draws from the
        ' freshly filled ds.
        Pulldata(getSelectedTornadosSQL())
        showTornadosSelected(MapPrefs.ShowTornadoPaths)
    End Sub

    Private Sub Pulldata(ByVal sql As String)
        'connection string and connection variable
        Dim oleConnection As New OleDbConnection


        'set the connection string
        oleConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=c:\tornado\data\tornado.mdb"
        oleConnection.Open()

        'clear the dataset
        ds.Clear()
        ' The four totals are reset on every retrieval, whether or not the query succeeds.
        UserQ.SumDamage = 0
        UserQ.SumDeaths = 0
        UserQ.SumInjuries = 0
        UserQ.SumTornados = 0

        'Create the adapter and tell it to use our specialized query
        'based on the user-selected checkboxes
        da = New OleDbDataAdapter(sql, oleConnection)

        'in a try catch block, fill the dataset with info from the adapter
        Try
            da.Fill(ds, "Tornado")
            ' maxrows is the index of the last row, so an empty result gives -1, the same value
            ' the Catch sets.
            maxrows = ds.Tables("Tornado").Rows.Count - 1
            oleConnection.Close()
        Catch
            ' The dataset was cleared above, so a failed query leaves no rows.
            maxrows = -1
            oleConnection.Close()
            MsgBox("There was a problem running your query. Please make sure you have selected at least 1 state and one item to display. If the problem persists plesae make sure the tornado files are in the right directory (reinstall if neccesary). Thanks!")
        End Try


    End Sub

    ''' <summary>
    ''' Builds the SELECT statement text by concatenating values straight from the controls and
    ''' UserQ.
    ''' </summary>
    Private Function getSelectedTornadosSQL() As String
        Dim oleQuery As String = ""
        Dim iFScaletoDisplay(5) As Integer
        Dim FScalesql As String = ""
        Dim startAddingORS As Integer = 0
        Dim started As Boolean = False

        ' -1 marks an unchecked F-scale box; otherwise, each slot holds its own scale number.
        iFScaletoDisplay(0) = -1
        iFScaletoDisplay(1) = -1
        iFScaletoDisplay(2) = -1
        iFScaletoDisplay(3) = -1
        iFScaletoDisplay(4) = -1
        iFScaletoDisplay(5) = -1

        ' A non-empty CustomUserQ1 replaces the year, state and F-scale filters, but the torType
        ' filter and ORDER BY are still appended to it.
        If UserQ.CustomUserQ1 = "" Then
            oleQuery = "Select * from Tornado where Year >= " & UserQ.StartYear & " and Year <= " & UserQ.EndYear
            Dim j As Short


            ' A checked node 0 means all states and adds no STATE filter. Otherwise, each checked
            ' node j adds "STATE = j", with the first one opening the parenthesis that is closed
            ' after the loop.
            If TreeView1.Nodes(0).Checked = False Then
                For j = 1 To TreeView1.Nodes.Count - 1
                    If TreeView1.Nodes(j).Checked = True Then
                        If started = False Then
                            oleQuery = oleQuery & " and (STATE = " & TreeView1.Nodes(j).Index
                            started = True
                        Else : oleQuery = oleQuery & " or STATE = " & TreeView1.Nodes(j).Index

                        End If
                    End If

                Next

                oleQuery = oleQuery & ")"
            End If

            ' MonthsToShow follows the twelve month boxes on every retrieve. Months are not added to
            ' the SQL here.
            UserQ.MonthsToShow(0) = chkMonth0.Checked
            UserQ.MonthsToShow(1) = chkMonth1.Checked
            UserQ.MonthsToShow(2) = chkMonth2.Checked
            UserQ.MonthsToShow(3) = chkMonth3.Checked
            UserQ.MonthsToShow(4) = chkMonth4.Checked
            UserQ.MonthsToShow(5) = chkMonth5.Checked
            UserQ.MonthsToShow(6) = chkMonth6.Checked
            UserQ.MonthsToShow(7) = chkMonth7.Checked
            UserQ.MonthsToShow(8) = chkMonth8.Checked
            UserQ.MonthsToShow(9) = chkMonth9.Checked
            UserQ.MonthsToShow(10) = chkMonth10.Checked
            UserQ.MonthsToShow(11) = chkMonth11.Checked

            ' The F-scale clause is added only when at least one of the six boxes is unchecked;
            ' with all six checked, no scale filter is needed.
            If chkF0.Checked = False Or chkF1.Checked = False Or chkF2.Checked = False Or chkF3.Checked = False Or chkF4.Checked = False Or chkF5.Checked = False Then

                If chkF0.Checked = True Then iFScaletoDisplay(0) = 0
                If chkF1.Checked = True Then iFScaletoDisplay(1) = 1
                If chkF2.Checked = True Then iFScaletoDisplay(2) = 2
                If chkF3.Checked = True Then iFScaletoDisplay(3) = 3
                If chkF4.Checked = True Then iFScaletoDisplay(4) = 4
                If chkF5.Checked = True Then iFScaletoDisplay(5) = 5

                Dim i As Short

                ' Finds the first checked scale, and setting i to 6 makes this the loop's last
                ' pass. startAddingORS stays 0 when nothing is checked.
                For i = 0 To 5
                    If iFScaletoDisplay(i) <> -1 Then
                        startAddingORS = i
                        i = 6
                    End If
                Next


                For i = 0 To 5
                    If iFScaletoDisplay(i) <> -1 Then
                        If i = startAddingORS Then
                            ' The first checked scale starts the clause and the later ones are
                            ' OR'ed on. With F1 and F3 checked, the clause is " FScale = 1 or
                            ' FScale =3".
                            FScalesql = " FScale = " & iFScaletoDisplay(i)
                        Else : FScalesql = FScalesql & " or FScale =" & iFScaletoDisplay(i)
                        End If
                    End If

                Next

                oleQuery = oleQuery & " and (" & FScalesql & ")"

            End If
        Else : oleQuery = UserQ.CustomUserQ1
        End If


        'Time to filter by: Type!
        If Not UserQ.torType = 0 Then
            ' A torType of 0 means no type filter. UserQ.OrderBy is always appended last, so it
            ' must be a valid ORDER BY expression.
            oleQuery = oleQuery & " and torType = " & UserQ.torType

        End If


        'ORDER BY!
        oleQuery = oleQuery & " ORDER BY " & UserQ.OrderBy

        Return (oleQuery)
    End Function

    Private Sub main_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub

    'Handles the yearslider action
    Private Sub ctrlStartYear_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctrlStartYear.Scroll
        ' Each slider writes its value into two text boxes; btnGetFile_Click reads the year only
        ' from txtStartYear and txtEndYear.
        txtStartYear.Text = (Me.ctrlStartYear.Value)
        txtStartYear2.Text = (Me.ctrlStartYear.Value)
    End Sub


    'Handles the yearslider action
    Private Sub ctrlEndYear_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctrlEndYear.Scroll
        txtEndYear.Text = (Me.ctrlEndYear.Value)
        txtEndYear2.Text = (Me.ctrlEndYear.Value)
    End Sub

    Private Sub Button1_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Playback restarts from row 0 in the forward direction each time, with the timer interval
        ' taken from MapPrefs.animRate.
        anim_timer.Interval = Me.MapPrefs.animRate
        grpTornadoDesc.Visible = True
        intRow = 0
        lstTornados.Items.Clear()
        intDirection = EnumPlayDirection.Forward
        anim_timer.Start()

    End Sub

    ' Check box changes
    Private Sub chkCities_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCities.CheckedChanged

    End Sub

    Private Sub chkCounties_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCounties.CheckedChanged
        ' The county name and population labels are rebuilt only when their UserQ flags are on.
        MapPrefs.ShowCounties = chkCounties.Checked
        If UserQ.ShowCountyNames = True Then SetCountyNames()
        If UserQ.ShowCountyPop = True Then SetCountyPop()
    End Sub

    ' Check box click
    Private Sub chkCounties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCounties.Click
        ' The layer's visibility is flipped from its current state on the map rather than taken
        ' from the checkbox, so the two can drift apart if the layer is changed elsewhere.
        If AxMap1.get_LayerVisible(MapPrefs.hndCounties) Then
            AxMap1.set_LayerVisible(MapPrefs.hndCounties, False)
        Else : AxMap1.set_LayerVisible(MapPrefs.hndCounties, True)
        End If
    End Sub

    Private Sub chkCities_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCities.Click
        If AxMap1.get_LayerVisible(MapPrefs.hndCities) Then
            AxMap1.set_LayerVisible(MapPrefs.hndCities, False)
        Else : AxMap1.set_LayerVisible(MapPrefs.hndCities, True)
        End If
    End Sub

    Private Sub ZoomInToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomInToolStripMenuItem.Click
        ' This only switches the map's cursor mode; the zooming itself happens when the user next
        ' clicks or drags on the map.
        AxMap1.CursorMode = tkCursorMode.cmZoomIn
    End Sub

    Private Sub chkRivers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRivers.Click
        If AxMap1.get_LayerVisible(MapPrefs.hndRivers) Then
            AxMap1.set_LayerVisible(MapPrefs.hndRivers, False)
        Else : AxMap1.set_LayerVisible(MapPrefs.hndRivers, True)
        End If
    End Sub

    Private Sub chkRoads_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRoads.Click
        If AxMap1.get_LayerVisible(MapPrefs.hndRoads) Then
            AxMap1.set_LayerVisible(MapPrefs.hndRoads, False)
        Else : AxMap1.set_LayerVisible(MapPrefs.hndRoads, True)
        End If
    End Sub

    Private Sub chkLakes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLakes.Click
        If AxMap1.get_LayerVisible(MapPrefs.hndLakes) Then
            AxMap1.set_LayerVisible(MapPrefs.hndLakes, False)
        Else : AxMap1.set_LayerVisible(MapPrefs.hndLakes, True)
        End If
    End Sub


    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Removes what has been drawn on the map and clears the tornado list box. It does not
        ' clear ds or oTornadoList.
        AxMap1.ClearDrawings()
        lstTornados.Items.Clear()
    End Sub

End Class
