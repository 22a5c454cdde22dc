Imports System.IO
Imports Mono.Data.Sqlite

''' <summary>
''' The jobs that query the tornado databases, run from the window on the shipped data.
''' </summary>
Public Class QueryTests

    <Fact>
    Public Sub RetrieveDrawsListsAndTotalsEveryRow()
        ' Open copies the shipped data into a fresh temporary folder and points DRIVE_C at it, so
        ' each test starts from the same rows; Using closes the window at the end.
        Using frm = Window.Open()
            ' One row: the 2008 Picher F4.
            Window.Retrieve(frm, 2008, 2008)
            Assert.Equal(1, frm.lstTornados.Items.Count)
            ' The total box holds text, so counts are compared as strings.
            Assert.Equal("1", frm.txtTornadoTotal.Text)
            ' ShowsNear projects longitude -94.9, latitude 36.95 to pixels and scans a 31 by 31
            ' pixel square around that point for an exact match of the colour 255,156,42.
            Assert.True(Window.ShowsNear(frm, -94.9, 36.95, 255, 156, 42))
            Assert.Contains(New Date(2008, 5, 10), frm.calTornadoDates.BoldedDates)

            Window.Retrieve(frm, 1950, 2010)
            Assert.Equal(16, frm.lstTornados.Items.Count)
            ' Each list entry reads as state, date, then start latitude and longitude; with no
            ' order chosen, the 1955 Kansas row comes first.
            Assert.Equal("Kansas: 5/25/1955 37.38,-97.12", frm.lstTornados.Items(0).ToString())
            Assert.Equal("16", frm.txtTornadoTotal.Text)
            ' The injury and death totals are summed over all 16 rows, not just the first.
            Assert.Equal("4726", frm.txtInjury.Text)
            Assert.Equal("281", frm.txtDeath.Text)
            Assert.True(Window.ShowsNear(frm, -97.12, 37.38, 236, 62, 64))
        End Using
    End Sub

    <Fact>
    Public Sub Retrieve_FiltersByFScaleAndState_AndReportsAQueryWithNoState()
        Using frm = Window.Open()
            frm.chkF0.Checked = False
            frm.chkF2.Checked = False
            frm.chkF4.Checked = False
            frm.chkF5.Checked = False
            ' Only the F1 and F3 boxes stay ticked here, which leaves two Oklahoma rows.
            Window.Retrieve(frm, 1950, 2010)
            Assert.Equal({"Oklahoma: 10/9/2001 35.3,-98.95", "Oklahoma: 3/12/2005 36.1,-95.95"}, frm.lstTornados.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray())

            For Each box In {frm.chkF0, frm.chkF2, frm.chkF4, frm.chkF5}
                box.Checked = True
            Next
            ' The state tree sits on the second tab; node 0 is All States, and ticking node 20
            ' alone limits the rows to Kansas, as the assertions below expect.
            frm.TabControl1.SelectedTab = frm.TabPage2
            frm.TreeView1.Nodes(0).Checked = False
            frm.TreeView1.SelectedNode = frm.TreeView1.Nodes(0)
            frm.TreeView1.Nodes(20).Checked = True
            Window.Retrieve(frm, 1950, 2010)
            Assert.Equal(4, frm.lstTornados.Items.Count)
            Assert.All(frm.lstTornados.Items.Cast(Of Object), Sub(i) Assert.StartsWith("Kansas: ", i.ToString()))

            frm.TreeView1.Nodes(20).Checked = False
            ' With no state ticked the query cannot run: Modal closes the single message box that
            ' appears and returns its text, and the list is left empty.
            Dim messages = Window.Modal(Sub() Window.Retrieve(frm, 1950, 2010))
            Assert.StartsWith("There was a problem running your query.", Assert.Single(messages))
            Assert.Equal(0, frm.lstTornados.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Retrieve_HidesAnUntickedMonthAndShowsItAgainWhenTicked()
        Using frm = Window.Open()
            frm.chkMonth4.Checked = False
            ' Unticking month 4 cuts the 16 rows of 1950 to 2009 to 8, and ticking it again brings
            ' all 16 back, so the month boxes are read on each retrieve.
            Window.Retrieve(frm, 1950, 2009)
            Assert.Equal("8", frm.txtTornadoTotal.Text)
            frm.chkMonth4.Checked = True
            Window.Retrieve(frm, 1950, 2009)
            Assert.Equal("16", frm.txtTornadoTotal.Text)
        End Using
    End Sub

    <Fact>
    Public Sub DisplayRedrawsWithPathsAndMonthColours()
        Using frm = Window.Open()
            Window.Retrieve(frm, 1999, 1999)
            ' Without paths, no pure green shows there; Display redraws the same rows once the
            ' paths box is ticked.
            Assert.False(Window.ShowsNear(frm, -97.45, 35.45, 0, 255, 0))
            frm.chkShowPaths.Checked = True
            frm.btnDisplay.PerformClick()
            ' The green lift-off point at the end of the Moore path.
            Assert.True(Window.ShowsNear(frm, -97.45, 35.45, 0, 255, 0))

            frm.chkShowMonthVis.Checked = True
            frm.btnDisplay.PerformClick()
            ' With month colours on, orange 255,127,0 shows near longitude -97.9, and the list
            ' keeps its two rows, so Display redraws without querying again.
            Assert.True(Window.ShowsNear(frm, -97.9, 35.05, 255, 127, 0))
            Assert.Equal(2, frm.lstTornados.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ClearMapRemovesDrawingsAndList()
        Using frm = Window.Open()
            Window.Retrieve(frm, 1999, 1999)
            ' Button2 empties the list and wipes the map, so the colour 236,62,64 that the first
            ' test finds at a retrieved row no longer shows near the start of the Moore path.
            frm.Button2.PerformClick()
            Assert.Equal(0, frm.lstTornados.Items.Count)
            Assert.False(Window.ShowsNear(frm, -97.9, 35.05, 236, 62, 64))
        End Using
    End Sub

    <Fact>
    Public Sub Top50ListsInOrderAndTicksTheDisplayBox()
        Using frm = Window.Open()
            ' The fatalities menu item lists the rows, ticks chkDeath and sets MapPrefs.ShowDeath,
            ' keeping the box and the preference in step; the 1955 Kansas row heads the list.
            frm.FatalatiesToolStripMenuItem.PerformClick()
            Assert.True(frm.chkDeath.Checked)
            Assert.True(frm.MapPrefs.ShowDeath)
            Assert.Equal(16, frm.lstTornados.Items.Count)
            Assert.StartsWith("Kansas: 5/25/1955", frm.lstTornados.Items(0).ToString())

            ' The widest order ticks chkWidth and sets ShowWidth instead, and the 2007 Kansas row
            ' moves to the top.
            frm.WidestToolStripMenuItem.PerformClick()
            Assert.True(frm.chkWidth.Checked)
            Assert.True(frm.MapPrefs.ShowWidth)
            Assert.StartsWith("Kansas: 5/4/2007", frm.lstTornados.Items(0).ToString())
        End Using
    End Sub

    <Fact>
    Public Sub OrderByStateSortsTheNextRetrieve()
        Using frm = Window.Open()
            ' The state order is kept for the next retrieve, which then runs from Arkansas at
            ' index 0 to Texas at index 15, the last of the 16 rows.
            frm.StateToolStripMenuItem.PerformClick()
            Window.Retrieve(frm, 1950, 2010)
            Assert.StartsWith("Arkansas: ", frm.lstTornados.Items(0).ToString())
            Assert.StartsWith("Texas: ", frm.lstTornados.Items(15).ToString())
        End Using
    End Sub

    <Fact>
    Public Sub CustomQueryIsUsedByTheNextRetrieve()
        Using frm = Window.Open()
            ' Each code typed into the custom query shows its text in the label beside it as soon
            ' as it is typed.
            frm.CustomToolStripMenuItem.PerformClick()
            frm.txtCustomYearStart.Text = "1999"
            frm.txtCustomYearEnd.Text = "2003"
            frm.txtCustomRemarks.Text = "2"
            Assert.Equal("with heavy rain", frm.lblRemarksVal.Text)
            ' The remarks code is cleared again while event type 4 stays, so the years 1999 to
            ' 2003 and that type together limit the query.
            frm.txtCustomRemarks.Text = ""
            frm.txtcustomEventType.Text = "4"
            Assert.Equal("Waterspout moving ashore", frm.lblTypeDesc.Text)
            frm.chkUseCustomQ.Checked = True
            ' Button5 accepts the custom query and hides its group.
            frm.Button5.PerformClick()
            Assert.False(frm.grpCustomQ.Visible)

            ' The custom years override those typed into the From and To boxes, so 1950 to 1950
            ' still gives the 2003 row.
            Window.Retrieve(frm, 1950, 1950)
            Assert.StartsWith("Oklahoma: 6/15/2003", Assert.Single(frm.lstTornados.Items.Cast(Of Object)).ToString())

            ' A lower DPI limit with the upper box empty: DPI 5100, 6800 and 9000.
            frm.CustomToolStripMenuItem.PerformClick()
            frm.txtCustomYearStart.Text = "1950"
            frm.txtCustomYearEnd.Text = "2010"
            frm.txtcustomEventType.Text = ""
            frm.txtCustomDPI.Text = "5000"
            ' Now only the custom years and the DPI lower limit apply; Modal returns no texts, so
            ' no message box appeared.
            frm.Button5.PerformClick()
            Assert.Empty(Window.Modal(Sub() Window.Retrieve(frm, 1950, 1950)))
            Assert.Equal(3, frm.lstTornados.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub CustomQuery_RefusesNonNumbersAndMissingYears_CancelDropsIt()
        Using frm = Window.Open()
            frm.CustomToolStripMenuItem.PerformClick()
            frm.txtCustomYearStart.Text = "19x9"
            frm.txtCustomYearEnd.Text = "2003"
            frm.chkUseCustomQ.Checked = True
            ' Non-numeric input is refused first; emptying the start year then gives the
            ' missing-date message, and the group stays open with no custom query stored.
            Assert.Equal({"Please enter numeric values only"}, Window.Modal(Sub() frm.Button5.PerformClick()))
            frm.txtCustomYearStart.Text = ""
            Assert.Equal({"Please specify a start and end date for the query"}, Window.Modal(Sub() frm.Button5.PerformClick()))
            Assert.True(frm.grpCustomQ.Visible)
            Assert.Equal("", frm.UserQ.CustomUserQ1)

            frm.txtCustomYearStart.Text = "1999"
            frm.Button5.PerformClick()
            frm.CustomToolStripMenuItem.PerformClick()
            ' Button6 cancels and drops the accepted custom query, so the next retrieve falls back
            ' to the From and To years and finds the one 2008 row.
            frm.Button6.PerformClick()
            Window.Retrieve(frm, 2008, 2008)
            Assert.Equal(1, frm.lstTornados.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub EventTypeLimitsTheNextRetrieve()
        Using frm = Window.Open()
            ' The third entry of the event type list limits 1950 to 2010 to one row, the 2003
            ' Oklahoma one.
            frm.lstTornadoType.SelectedIndex = 2
            Window.Retrieve(frm, 1950, 2010)
            Assert.StartsWith("Oklahoma: 6/15/2003", Assert.Single(frm.lstTornados.Items.Cast(Of Object)).ToString())
        End Using
    End Sub

    <Fact>
    Public Sub SelectBoxGivesOneMessagePerTornadoInside()
        Using frm = Window.Open()
            ' Pressing ToolStripButton1 before the drag makes it a selection box, and the year
            ' range then comes from ctrlStartYear and ctrlEndYear rather than the text boxes.
            frm.ToolStripButton1.PerformClick()
            frm.ctrlStartYear.Value = 1999
            frm.ctrlEndYear.Value = 2003
            ' Drag raises mouse down, move and up at each corner's pixel; each tornado inside
            ' gives its own message box, five here, the first for the 1999 force 5 row.
            Dim messages = Window.Modal(Sub() Window.Drag(frm, -99.2, 36.2, -95.8, 33.7))
            Assert.Equal(5, messages.Count)
            Assert.Contains("Date: 5/3/1999", messages(0))
            Assert.Contains("Force: 5", messages(0))

            ' A box a fifth of a degree wide around the start of the Moore tornado.
            messages = Window.Modal(Sub() Window.Drag(frm, -98.0, 35.15, -97.8, 34.95))
            Assert.Contains("Date: 5/3/1999", Assert.Single(messages))
        End Using
    End Sub

    <Fact>
    Public Sub ImportReadsTheRecordsSkipsABadLineAndInsertsEach()
        Using frm = Window.Open()
            ' Import copies storms.csv into the temporary folder and answers the open-file dialog
            ' with it; the two message boxes expected are the query text and the count of rows
            ' added.
            Dim messages = Window.Import(frm)
            Assert.Equal({"Select * from Tornado", "3 have been added to to your tornado file"}, messages)
            Assert.Equal(3, frm.oTornadoList.Count)
            ' The second record keeps its longitude positive, 97.98, as read from the file.
            Assert.Equal(35.47, frm.oTornadoList(1).StLat)
            Assert.Equal(97.98, frm.oTornadoList(1).StLon)
            ' Importing also writes a tornados2.shp shapefile under temp.
            Assert.True(File.Exists(Path.Combine(Window.DriveC, "temp", "tornados2.shp")))

            ' The database is read with SQLite directly, to check that the three imported rows
            ' were inserted with no Year.
            Using db As New SqliteConnection("Data Source=" & Path.Combine(Window.DriveC, "tornado", "tornado.mdb"))
                db.Open()
                Using cmd As New SqliteCommand("Select count(*) from Tornado where Year is null and StLat in (35.47, 35.12, 35.31)", db)
                    Assert.Equal(3L, cmd.ExecuteScalar())
                End Using
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub Import_CancelledReadsNothing_AndLeavesNoRowsToDisplay()
        Using frm = Window.Open()
            ' Closing the file dialog instead of choosing a file shows no message and adds no
            ' records.
            Assert.Empty(Window.Modal(Sub() frm.ImportDataToolStripMenuItem.PerformClick(), Sub(f) f.Close()))
            Assert.Equal(0, frm.oTornadoList.Count)

            Window.Retrieve(frm, 1999, 1999)
            Window.Import(frm)
            ' After a retrieve followed by an import, Display leaves the list empty.
            frm.btnDisplay.PerformClick()
            Assert.Equal(0, frm.lstTornados.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ListEntryCentresTheMapAndShowsItsDetails()
        Using frm = Window.Open()
            Window.Retrieve(frm, 1999, 1999)
            ' Selecting entry 1 writes its details and centres the map on its start, latitude
            ' 35.95 and longitude -97.6.
            frm.lstTornados.SelectedIndex = 1
            Assert.StartsWith("Location: 35.95,-97.6", frm.txtCurrentTornado.Text)
            Assert.Equal(New PointF(-97.6F, 35.95F), Window.Centre(frm))

            ' After zooming out to the full extent, a click on the list centres the map again on
            ' the entry still selected; Raise calls OnClick so the handler runs as it would for a
            ' real click.
            frm.AxMap1.ZoomToMaxExtents()
            Window.Raise(frm.lstTornados, "OnClick")
            Assert.Equal(New PointF(-97.6F, 35.95F), Window.Centre(frm))
        End Using
    End Sub

End Class
