' Event handlers for the main form's menus, buttons, check boxes and track bars, in a partial
' class that shares the form's state. Most handlers do one of two things. Some write a user
' setting into MapPrefs or UserQ. Others build a SQL string, pass it to Pulldata, which fills the
' shared dataset ds, and then call showTornadosSelected to draw the rows on AxMap1. Check boxes
' such as chkWidth and chkLength are set before Pulldata runs, so their CheckedChanged handlers
' have already updated MapPrefs when drawing starts. Picking an entry in lstTornados reads back
' the row of ds's Tornado table at the same index. Other handlers save the map as an image, load a
' grid file as a colored layer and pick colors for map features.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MapWinGIS


Partial Public Class main
    Inherits System.Windows.Forms.Form

#Region "This region set events"
    ''Save bitmap bmp,gif,jpg,png format
  Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click

    ' The map's pixels are copied before the save dialog is shown, so the dialog window cannot
    ' cover the map in the copy.
    Dim g1 As Graphics
        g1 = Me.AxMap1.CreateGraphics()
        ' The bitmap takes the map control's client size and the resolution of g1, so a 800 by 600
        ' client area gives an 800 by 600 image file.
        Dim MyImage As System.Drawing.Image = New Bitmap(Me.AxMap1.ClientRectangle.Width, Me.AxMap1.ClientRectangle.Height, g1)

        Dim g As Graphics = Graphics.FromImage(MyImage)

  
        Dim hdc1 As IntPtr
        Dim hdc2 As IntPtr

        ' Each GetHdc below is paired with a ReleaseHdc, and the two Graphics objects cannot be
        ' drawn on while their handles are out.
        hdc1 = g1.GetHdc
        hdc2 = g.GetHdc

      
        Dim SaveDialog As New SaveFileDialog
        Dim strImageExtension As String
        Dim strImageType As System.Drawing.Imaging.ImageFormat

        'BitBlt is the GDI call that copies one bit map to another. 
        BitBlt(hdc2, 0, 0, Me.AxMap1.ClientRectangle.Width, Me.AxMap1.ClientRectangle.Height, hdc1, 0, 0, CopyPixelOperation.SourceCopy)

        ' hdc2 is released before Save, so the pixels BitBlt wrote are back in MyImage when it is
        ' written out.
        g1.ReleaseHdc(hdc1)
        g.ReleaseHdc(hdc2)

        'Dialog box to select the image type that you want to save 
        SaveDialog.Filter = "Bitmap Format (*.bmp)|*.bmp|Emf Format (*.emf)|*.emf|Exif Format (*.exf)|*.exf|Gif Format (*.gif)|*.gif|Icon Format (*.Ico)|*.Ico|JPeg Format (*.jpg)|*.jpg|Png Format (*.png)|*.png|Tiff Format (*.tif)|*.tif|Wmf Format (*.wmf)|*.wmf"
        ' Cancelling here leaves after the capture, so the copied bitmap is simply not saved.
        If SaveDialog.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub

        ' The extension is compared in lower case, so ".PNG" or ".Ico" is matched too.
        strImageExtension = System.IO.Path.GetExtension(SaveDialog.FileName).ToLower()
        ' Each of the nine filter types maps to its own ImageFormat. Any other extension, such as
        ' .jpeg or none at all, falls to Case Else and is written as BMP data.
        Select Case strImageExtension
            Case ".bmp"
                strImageType = System.Drawing.Imaging.ImageFormat.Bmp
            Case ".emf"
                strImageType = System.Drawing.Imaging.ImageFormat.Emf
            Case ".exf"
                strImageType = System.Drawing.Imaging.ImageFormat.Exif
            Case ".gif"
                strImageType = System.Drawing.Imaging.ImageFormat.Gif
            Case ".ico"
                strImageType = System.Drawing.Imaging.ImageFormat.Icon
            Case ".jpg"
                strImageType = System.Drawing.Imaging.ImageFormat.Jpeg
            Case ".png"
                strImageType = System.Drawing.Imaging.ImageFormat.Png
            Case ".tif"
                strImageType = System.Drawing.Imaging.ImageFormat.Tiff
            Case ".wmf"
                strImageType = System.Drawing.Imaging.ImageFormat.Wmf
            Case Else
                strImageType = System.Drawing.Imaging.ImageFormat.Bmp
        End Select

        ' The file keeps whatever name and extension the user typed, even when Case Else chose
        ' BMP.
        MyImage.Save(SaveDialog.FileName, strImageType)


    End Sub


#End Region
#Region "Map preferences"
    ''' <summary>
    ''' getColor receives the button's current color. GetRGB then stores the chosen color's parts
    ''' into MapPrefs.MapFAreaColor, and the button shows the new color as its swatch. SetAllColors
    ''' is called last, so it sees the updated MapPrefs value.
    ''' </summary>
    Private Sub btnFAreaColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFAreaColor.Click

        Dim ACol As System.Drawing.Color

        ' Simply calls getColor() and passes it a referance to this button's backcolor.
        ACol = getColor(Me.btnFAreaColor.BackColor)
        GetRGB(ACol, MapPrefs.MapFAreaColor)

        Me.btnFAreaColor.BackColor = ACol
        SetAllColors()

    End Sub

    Private Sub chkBoxFArea_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBoxFArea.CheckedChanged
        ' Only the flag is stored; nothing on the map is redrawn in this handler.
        MapPrefs.ShowFArea = chkBoxFArea.Checked

    End Sub

#End Region


#Region "Pull Data Functions"

    Private Sub btnGetFile_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetFile.Click
        ' The year boxes are stored in UserQ before the query string is built on the following
        ' lines. Year text that is not a number is shown red by the boxes and retrieves nothing.
        If Not IsNumeric(txtStartYear.Text) Or Not IsNumeric(txtEndYear.Text) Then Exit Sub
        UserQ.StartYear = txtStartYear.Text
        UserQ.EndYear = txtEndYear.Text
        ' The details box is hidden before the new result replaces the rows of ds that it was
        ' describing.
        Me.grpTornadoDesc.Visible = False
        ' Pulldata runs the built query. showTornadosSelected then draws the rows, using
        ' MapPrefs.ShowTornadoPaths to choose whether paths are drawn.
        Pulldata(getSelectedTornadosSQL())

        showTornadosSelected(MapPrefs.ShowTornadoPaths)


    End Sub


    Private Sub Button2_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Only the drawings and the list are cleared. ds keeps its rows until the next Pulldata.
        Me.AxMap1.ClearDrawings()
        Me.lstTornados.Items.Clear()
    End Sub

    Private Sub ViewTop50ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewTop50ToolStripMenuItem.Click

    End Sub

    Private Sub FatalatiesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FatalatiesToolStripMenuItem.Click
        Dim d As String = ""
        ' The box is ticked before Pulldata and showTornadosSelected run, so any handler on
        ' chkDeath has finished before the rows are drawn.
        Me.chkDeath.Checked = True
        ' In Jet SQL, Top 50 with ORDER BY also returns every row tied with the 50th, so more than
        ' 50 rows can come back.
        d = "Select Top 50 * from Tornado order by Fatalities DESC"
        Pulldata(d)

        showTornadosSelected(MapPrefs.ShowTornadoPaths)


    End Sub

    Private Sub InjuriesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InjuriesToolStripMenuItem.Click
        Dim d As String = ""
        Me.chkInjury.Checked = True
        d = "Select Top 50 * from Tornado order by Injuries DESC"
        Pulldata(d)
        showTornadosSelected(MapPrefs.ShowTornadoPaths)


    End Sub

    Private Sub DamageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DamageToolStripMenuItem.Click

        Dim d As String = ""
        ' Damage holds a category number, not an amount, as the lookup in
        ' lstTornados_SelectedIndexChanged shows. Rows are therefore ordered by category, and ties
        ' are common.
        d = "Select Top 50 * from Tornado order by Damage DESC"
        Me.chkDamage.Checked = True

        Pulldata(d)
        showTornadosSelected(MapPrefs.ShowTornadoPaths)


    End Sub

    Private Sub LengthOfPathToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LengthOfPathToolStripMenuItem.Click
        Dim d As String = ""
        ' The select list is a single computed column: the sum of the start and end latitudes plus
        ' the sum of the start and end longitudes. Only rows with positive end coordinates are
        ' included.
        d = "Select Top 50 (StLat+Splat) + (StLon + SPLon) from Tornado where Splon > 0 and splat > 0 order by Fatalities DESC"
        ' Paths are turned on and the plain tornado display off before the rows are drawn.
        Me.chkShowPaths.Checked = True
        Me.chkTornado.Checked = False

        Pulldata(d)

        showTornadosSelected(MapPrefs.ShowTornadoPaths)


    End Sub
    Private Sub ImportDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportDataToolStripMenuItem.Click
        ' Cancelling returns before the database is opened. The loop below reads oTornadoList,
        ' which is expected to hold the records to insert once GetFile has read the chosen file.
        If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        GetFile(Me.OpenFileDialog1.FileName)

        Dim MyConnection As OleDbConnection
        MyConnection = New OleDbConnection
        Dim MyCommand As OleDbDataAdapter
        Dim Count As Integer
        Dim MySqlStr As String
        ' The database path is fixed in the connection string. The file chosen in the dialog is
        ' only the input to GetFile.
        MyConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=c:\tornado\tornado.mdb"

        MyConnection.Open()
        ' ds is emptied, and the INSERTs below return no rows, so no rows are left to display.
        ds.Clear()
        maxrows = -1

        MySqlStr = "Select * from Tornado"


        MsgBox(MySqlStr)
        MyCommand = New OleDbDataAdapter(MySqlStr, MyConnection)
        Dim oT As TornadoInstance

        For Each oT In oTornadoList

            ' Each record gets its own INSERT with two positional ? markers. OLE DB binds them in
            ' the order AddWithValue is called, not by the names given, so StLat must be added
            ' before StLon.
            MySqlStr = "INSERT INTO tornado (StLat, StLon)"
            MySqlStr += " VALUES (?,"

            MySqlStr += "?)"

            MyCommand = New OleDbDataAdapter(MySqlStr, MyConnection)
            MyCommand.SelectCommand.Parameters.AddWithValue("StLat", oT.StLat)
            MyCommand.SelectCommand.Parameters.AddWithValue("StLon", oT.StLon)
            ' Fill executes the INSERT as the adapter's SelectCommand, and Count goes up once per
            ' record after Fill returns.
            MyCommand.Fill(ds, "Tornado")
            Count += 1
        Next

        ' If oTornadoList is empty, MyCommand is still the Select * adapter created above, so
        ' Dispose always has an object to act on.
        MyCommand.Dispose()

        ' With an empty list the message reports 0.
        MsgBox(CStr(Count) & " have been added to to your tornado file")

        MyConnection.Close()

    End Sub

    Private Sub txtStartYear2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStartYear2.TextChanged

    End Sub
#End Region
#Region "FileMenu"
    ''' <summary>
    ''' The lines are joined with line feeds and shown in a single message box.
    ''' </summary>
    Private Sub DataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataToolStripMenuItem.Click
        Dim str As String
        str = "Data for this project was provided under general GNU, open source, public domain or educational license."
        str += ControlChars.Lf & "Files were obtained from the following resources:"
        str += ControlChars.Lf & "Terra Server USGS:http://data.geocomm.com/dem/"
        str += ControlChars.Lf & "ESRI Community Catalog: http://bao.esri.com/"
        str += ControlChars.Lf & "Map Wing GIS: www.mapwindow.com"
        str += ControlChars.Lf & "United States Census: http://www.census.gov/"
        str += ControlChars.Lf & "NOAA Historical Archive-Storm Prediction Center:http://www.spc.noaa.gov/archive/"
        MsgBox(str)
    End Sub

    Private Sub ProjectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProjectToolStripMenuItem.Click
        Dim str As String
        str = "This project was produced by Jordan Pike in 2007. Please credit the author when "
        str += " using any portion of this software.  Thanks! Donations welcome at http://www.author-site.example"


        MsgBox(str)
    End Sub

    Private Sub ExportShapeFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportShapeFileToolStripMenuItem.Click
        If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

        ' EditShapeFile takes no argument, so any use of the chosen file has to go through
        ' OpenFileDialog1. Cancelling skips the export.
        EditShapeFile()


    End Sub

    Private Sub TrackBar3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar3.Scroll
        ' The track bar value is in milliseconds, as the label's division by 1000 shows. A value
        ' of 2500 sets a 2500 ms interval and reads "Every 2.5 seconds". Timer intervals below 1
        ' throw, so a value of 0 would fail here.
        MapPrefs.animRate = TrackBar3.Value
        Me.anim_timer.Interval = MapPrefs.animRate
        lblAnimTimerTime.Text = "Every " & MapPrefs.animRate / 1000 & " seconds"

    End Sub
    Private Sub grpTornadoDesc_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpTornadoDesc.DoubleClick
        ' chkShowTorInfo is not changed here, so after a double-click its tick and the box's
        ' visibility can disagree.
        Me.grpTornadoDesc.Visible = False

    End Sub

#End Region
#Region "Tornado Path"

    ''' <summary>
    ''' This handler follows CheckedChanged, so setting chkWidth.Checked in code, as
    ''' WidestToolStripMenuItem_Click does, sets MapPrefs.ShowWidth too. chkLength_CheckedChanged
    ''' works the same way for MapPrefs.showLength.
    ''' </summary>
    Private Sub chkWidth_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWidth.CheckedChanged
        MapPrefs.ShowWidth = Me.chkWidth.Checked

    End Sub


    Private Sub LongestToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LongestToolStripMenuItem.Click
        Dim d As String = ""
        d = "Select Top 50 * from Tornado order by Length DESC"
        Me.chkLength.Checked = True

        Pulldata(d)
        showTornadosSelected(MapPrefs.ShowTornadoPaths)


    End Sub

    Private Sub WidestToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WidestToolStripMenuItem.Click

        Dim d As String = ""
        d = "Select Top 50 * from Tornado order by Width DESC"
        Me.chkWidth.Checked = True
        Pulldata(d)
        showTornadosSelected(MapPrefs.ShowTornadoPaths)


    End Sub

    Private Sub chkLength_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLength.CheckedChanged
        MapPrefs.showLength = chkLength.Checked

    End Sub


    Private Sub ctrlLength_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctrlLength.Scroll

        ' The value is only stored in UserQ; the map is not redrawn in this handler.
        UserQ.LengthFactor = ctrlLength.Value

    End Sub

    Private Sub ctrlLength_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctrlLength.SizeChanged

    End Sub

    Private Sub ctrlWidthThreash_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctrlWidthThreash.Scroll

        ' Like the length factor above, the width value is only stored in UserQ.
        UserQ.WidthFactor = ctrlWidthThreash.Value

    End Sub


    ''' <summary>
    ''' The labels are rebuilt whenever a tab is selected, so they show the current track bar
    ''' values. For example, trkCityThreashold at 5000 gives "(Population/5000)".
    ''' </summary>
    Private Sub TabControl1_Selected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabControl1.Selected
        lblCityPop.Text = "(Population/" & Me.trkCityThreashold.Value & ")"
        lblCountyPop.Text = "(Population/" & Me.trkCountyThreashold.Value & ")"
        lblInjuries.Text = "(#/" & TrackBar2.Value & ")"
        lblFatals.Text = "(#/" & TrackBar1.Value & ")"

        lblAnimTimerTime.Text = "Every " & MapPrefs.animRate / 1000 & " seconds"

    End Sub
    Private Sub TabPage3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage3.Click

    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        ' The button toggles chunkTimer: it starts the timer when stopped and stops it when
        ' running, so repeated clicks alternate.
        If chunkTimer.Enabled = True Then
            chunkTimer.Stop()
        Else
            chunkTimer.Start()
        End If

    End Sub

    Private Sub lstTornados_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstTornados.SelectedIndexChanged
        Dim s() As String
        Dim y() As String
        Dim Ind As Integer

        Ind = lstTornados.SelectedIndex
        Dim StLat As Double
        Dim StLon As Double
        Dim EndLat As Double
        Dim EndLon As Double
        Dim strDetails, Val As String
        Dim X1, X2 As Double
        Dim Damage As Integer
        Dim injuries As Integer
        Dim Fatalities As Integer
        Dim Day As Integer
        Dim Month As Integer
        Dim Year As Integer
        Dim State As Integer
        Dim FScale As Integer
        Dim FArea As Double
        Dim Width As Integer
        Dim Length As Integer
        Dim tX As Double
        Dim tY As Double
        ' If any read below fails, including Ind = -1 after the selection is cleared, strDetails
        ' stays Nothing and the text box is emptied.
        Try
            ' The list index is used directly as the row index of ds's Tornado table, so item n of
            ' lstTornados must describe row n.
            StLat = ds.Tables("Tornado").Rows(Ind)("StLat")
            StLon = ds.Tables("Tornado").Rows(Ind)("StLon")
            EndLat = ds.Tables("Tornado").Rows(Ind)("SpLat")
            EndLon = ds.Tables("Tornado").Rows(Ind)("SpLon")
            Damage = ds.Tables("Tornado").Rows(Ind)("Damage")

            injuries = ds.Tables("Tornado").Rows(Ind)("Injuries")
            Fatalities = ds.Tables("Tornado").Rows(Ind)("Fatalities")

            Day = ds.Tables("Tornado").Rows(Ind)("Day")

            Month = ds.Tables("Tornado").Rows(Ind)("Month")
            Year = ds.Tables("Tornado").Rows(Ind)("Year")

            State = ds.Tables("Tornado").Rows(Ind)("State")
            FScale = ds.Tables("Tornado").Rows(Ind)("FScale")
            FArea = ds.Tables("Tornado").Rows(Ind)("FArea")
            Width = ds.Tables("Tornado").Rows(Ind)("Width")
            Length = ds.Tables("Tornado").Rows(Ind)("Length")
            ' The stored longitude is treated as degrees west: it is negated before projecting,
            ' and the label below adds the minus sign the same way.
            AxMap1.ProjToPixel(StLon * -1, StLat, tX, tY)


            strDetails = "Location: " & StLat & ",-" & StLon & ControlChars.CrLf
            strDetails += "Lift off: " & EndLat & "," & EndLon & ControlChars.CrLf
            strDetails += "Date: " & Month & "/" & Day & "/" & Year & ControlChars.CrLf
            ' State is an index into Lookup.StateNamesList. A value past its end throws and ends
            ' in the Catch.
            strDetails += "State: " & Lookup.StateNamesList(State) & ControlChars.CrLf
            strDetails += "Force: " & FScale & ControlChars.CrLf
            strDetails += "Injuries: " & injuries & ControlChars.CrLf
            strDetails += "Death: " & Fatalities & ControlChars.CrLf
            ' For categories other than 9, the range runs from this category's low end to the next
            ' one's. Category 3, for example, shows DamageLowEnd(3) to DamageLowEnd(4). Category 9
            ' is shown as open-ended from its own low end.
            If Damage <> 9 Then
                strDetails += "Damage: $" & Lookup.DamageLowEnd(Damage) & "- $" & Lookup.DamageLowEnd(Damage + 1) & ControlChars.CrLf
            Else
                strDetails += "Damage: > $" & Lookup.DamageLowEnd(Damage) & "-" & ControlChars.CrLf
            End If
            strDetails += "Width: " & Width & ControlChars.CrLf
            strDetails += "Length: " & Length & ControlChars.CrLf

        Catch

        End Try
        txtCurrentTornado.Text = strDetails
        ' The index is read again because the map-centering step below works from the list item's
        ' text, not from ds.
        Ind = lstTornados.SelectedIndex
        If Ind < 0 Then Exit Sub
        Val = lstTornados.Items(Ind).ToString
        ' The text is split on single spaces, and the third word is taken as a comma-separated
        ' pair. For example, a third word "35.2,-97.4" gives y(0) = "35.2" and y(1) = "-97.4".
        s = Val.Split(" ")

        y = (s(2).Split(","))
        If y.Length > 2 Then
            X1 = y(1)
            X2 = y(0)
        End If

        Try
            ' ProjToPixel and SetMapCenter take the x value first, so y(1) is passed before y(0).
            ' The strings convert to Double implicitly, and a word that is not a number ends in
            ' the Catch with the map left where it was.
            AxMap1.ProjToPixel(y(1), y(0), X1, X2)
            SetMapCenter(y(1), y(0))
        Catch
        End Try


    End Sub

#End Region
#Region "TornadoSizeTab"
    Private Sub chkShowTorInfo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowTorInfo.CheckedChanged

        ' The description box follows the check box in both directions, shown when ticked and
        ' hidden when cleared.
        Me.grpTornadoDesc.Visible = chkShowTorInfo.Checked


    End Sub
    Private Sub trkTorExag_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trkTorExag.Scroll

        ' The exaggeration value is only stored in UserQ; nothing is redrawn here.
        UserQ.TornadoSizeFactor = trkTorExag.Value

    End Sub

#End Region
#Region "Test"
    Private Sub Button4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        Dim od As OpenFileDialog
        Dim ogrid As MapWinGIS.Grid
        Dim ocolorscheme As MapWinGIS.GridColorScheme
        Dim ogridimage As MapWinGIS.Image

        Dim ret As DialogResult
        Dim sFilename As String
        Dim outils As New MapWinGIS.Utils
        od = New OpenFileDialog()

        ogrid = New MapWinGIS.Grid

        ' The dialog filter comes from the Grid object itself, so it lists the file types
        ' Grid.Open accepts.
        od.Filter = ogrid.CdlgFilter


        ret = od.ShowDialog()

        ' Only Cancel is tested, and closing the dialog box also returns Cancel, so any exit
        ' without choosing a file leaves here.
        If ret = DialogResult.Cancel Then
            Exit Sub
        End If

        'get the filename
        sFilename = od.FileName

        'open the file for input
        ogrid.Open(sFilename, MapWinGIS.GridDataType.UnknownDataType, True, MapWinGIS.GridFileType.UseExtension, Nothing)

        ocolorscheme = New MapWinGIS.GridColorScheme()

        ' use a predefined scheme as a shortcut here
        ocolorscheme.UsePredefined(0, 250, MapWinGIS.PredefinedColorScheme.SummerMountains)
        ogridimage = outils.GridToImage(ogrid, ocolorscheme, Nothing)
        ' The colored image, not the grid, is added as the map layer, and True makes it visible at
        ' once.
        AxMap1.AddLayer(ogridimage, True)

    End Sub

    Private Sub chkShowMonthVis_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowMonthVis.CheckedChanged

        UserQ.ShowDateVis = Me.chkShowMonthVis.Checked

    End Sub

    Private Sub btnMonth0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMonth0.Click
        Dim ACol As System.Drawing.Color

        ' Simply calls getColor() and passes it a referance to this button's backcolor.
        ACol = getColor(Me.btnMonth0.BackColor)
        GetRGB(ACol, MapPrefs.Month0Color)

        Me.btnMonth0.BackColor = ACol

        ' This button writes DateColorArray(0) directly rather than calling SetAllColors. RGB
        ' packs red into the low byte, so red 255, green 0, blue 0 gives 255, and green 255 alone
        ' gives 65280.
        DateColorArray(0) = System.Convert.ToUInt32(RGB(MapPrefs.Month0Color(0), MapPrefs.Month0Color(1), MapPrefs.Month0Color(2)))
    End Sub

    Private Sub btnMonth1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMonth1.Click
        Dim ACol As System.Drawing.Color

        ' Simply calls getColor() and passes it a referance to this button's backcolor.
        ACol = getColor(Me.btnMonth1.BackColor)
        ' Month buttons 1 to 11 follow the same steps as btnFAreaColor_Click, each with its own
        ' MapPrefs month color.
        GetRGB(ACol, MapPrefs.Month1Color)

        Me.btnMonth1.BackColor = ACol
        SetAllColors()
    End Sub

    Private Sub btnMonth2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMonth2.Click
        Dim ACol As System.Drawing.Color

        ' Simply calls getColor() and passes it a referance to this button's backcolor.
        ACol = getColor(Me.btnMonth2.BackColor)
        GetRGB(ACol, MapPrefs.Month2Color)

        Me.btnMonth2.BackColor = ACol
        SetAllColors()


    End Sub

    Private Sub btnMonth3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMonth3.Click
        Dim ACol As System.Drawing.Color

        ' Simply calls getColor() and passes it a referance to this button's backcolor.
        ACol = getColor(Me.btnMonth3.BackColor)
        GetRGB(ACol, MapPrefs.Month3Color)

        Me.btnMonth3.BackColor = ACol
        SetAllColors()


    End Sub

    Private Sub btnMonth4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMonth4.Click
        Dim ACol As System.Drawing.Color

        ' Simply calls getColor() and passes it a referance to this button's backcolor.
        ACol = getColor(Me.btnMonth4.BackColor)
        GetRGB(ACol, MapPrefs.Month4Color)

        Me.btnMonth4.BackColor = ACol
        SetAllColors()

    End Sub

    Private Sub btnMonth5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMonth5.Click
        Dim ACol As System.Drawing.Color

        ' Simply calls getColor() and passes it a referance to this button's backcolor.
        ACol = getColor(Me.btnMonth5.BackColor)
        GetRGB(ACol, MapPrefs.Month5Color)

        Me.btnMonth5.BackColor = ACol
        SetAllColors()
    End Sub

    Private Sub btnMonth6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMonth6.Click
        Dim ACol As System.Drawing.Color

        ' Simply calls getColor() and passes it a referance to this button's backcolor.
        ACol = getColor(Me.btnMonth6.BackColor)
        GetRGB(ACol, MapPrefs.Month6Color)

        Me.btnMonth6.BackColor = ACol
        SetAllColors()

    End Sub

    Private Sub btnMonth7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMonth7.Click
        Dim ACol As System.Drawing.Color

        ' Simply calls getColor() and passes it a referance to this button's backcolor.
        ACol = getColor(Me.btnMonth7.BackColor)
        GetRGB(ACol, MapPrefs.Month7Color)

        Me.btnMonth7.BackColor = ACol
        SetAllColors()

    End Sub

    Private Sub btnMonth8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMonth8.Click
        Dim ACol As System.Drawing.Color

        ' Simply calls getColor() and passes it a referance to this button's backcolor.
        ACol = getColor(Me.btnMonth8.BackColor)
        GetRGB(ACol, MapPrefs.Month8Color)

        Me.btnMonth8.BackColor = ACol
        SetAllColors()

    End Sub

    Private Sub btnMonth9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMonth9.Click
        Dim ACol As System.Drawing.Color

        ' Simply calls getColor() and passes it a referance to this button's backcolor.
        ACol = getColor(Me.btnMonth9.BackColor)
        GetRGB(ACol, MapPrefs.Month9Color)

        Me.btnMonth9.BackColor = ACol
        SetAllColors()
    End Sub

    Private Sub btnMonth10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMonth10.Click
        Dim ACol As System.Drawing.Color

        ' Simply calls getColor() and passes it a referance to this button's backcolor.
        ACol = getColor(Me.btnMonth10.BackColor)
        GetRGB(ACol, MapPrefs.Month10Color)

        Me.btnMonth10.BackColor = ACol
        SetAllColors()

    End Sub

    Private Sub btnMonth11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMonth11.Click
        Dim ACol As System.Drawing.Color

        ' Simply calls getColor() and passes it a referance to this button's backcolor.
        ACol = getColor(Me.btnMonth11.BackColor)
        GetRGB(ACol, MapPrefs.Month11Color)

        Me.btnMonth11.BackColor = ACol
        SetAllColors()
    End Sub
#End Region
#Region "Orderby "
#Region "Date"
    Private Sub CompleteDateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompleteDateToolStripMenuItem.Click

        ' Each OrderBy value is a column list with optional DESC. This one sorts by year, then by
        ' month within a year, then by day. Only UserQ changes; no query runs here.
        UserQ.OrderBy = " Year, Month, Day"

    End Sub

    Private Sub DateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateToolStripMenuItem.Click

        ' Sorting by Day alone mixes months and years: the 3rd of every month comes before the 4th
        ' of any month.
        UserQ.OrderBy = " Day"

    End Sub

    Private Sub MonthToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MonthToolStripMenuItem.Click


        UserQ.OrderBy = " Month"

    End Sub

    Private Sub YearToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YearToolStripMenuItem.Click

        UserQ.OrderBy = " Year"

    End Sub

#End Region
#Region "Force"


    Private Sub OrderByForceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrderByForceToolStripMenuItem.Click

    End Sub

    Private Sub OrderByInjuriesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrderByInjuriesToolStripMenuItem.Click

    End Sub

    Private Sub OrderByDeathToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrderByDeathToolStripMenuItem.Click

    End Sub

    Private Sub DescendingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DescendingToolStripMenuItem.Click
        ' Without DESC, as in the handler below, the order is ascending.
        UserQ.OrderBy = " fScale DESC"

    End Sub

    Private Sub AscendingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AscendingToolStripMenuItem.Click
        UserQ.OrderBy = " fScale"
    End Sub
#End Region
#Region "Injury"
    Private Sub DescendingToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DescendingToolStripMenuItem1.Click
        ' The injury and death handlers below set the same kind of value as the force pair, each
        ' for its own column.
        UserQ.OrderBy = " Injuries DESC"
    End Sub

    Private Sub AscendingToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AscendingToolStripMenuItem1.Click
        UserQ.OrderBy = " Injuries"
    End Sub
#End Region
#Region "Death"
    Private Sub DescendingToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DescendingToolStripMenuItem2.Click
        UserQ.OrderBy = " Fatalities DESC"
    End Sub

    Private Sub AscendingToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AscendingToolStripMenuItem2.Click
        UserQ.OrderBy = " Fatalities"
    End Sub
#End Region

    Private Sub OrderByDimensionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrderByDimensionsToolStripMenuItem.Click

    End Sub
#Region "Width, Length"
    Private Sub WidthDescendingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WidthDescendingToolStripMenuItem.Click
        ' Width and length are offered only in descending order.
        UserQ.OrderBy = " Width DESC"
    End Sub

    Private Sub LengthDescendingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LengthDescendingToolStripMenuItem.Click
        UserQ.OrderBy = " Length DESC"
    End Sub

#End Region
#Region "States and location"
    Private Sub StateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StateToolStripMenuItem.Click
        ' State sorts by the stored number, which indexes Lookup.StateNamesList, so rows are not
        ' in name order.
        UserQ.OrderBy = " State"
    End Sub

    Private Sub LatitudeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LatitudeToolStripMenuItem.Click
        ' The latitude and longitude orders use the start point only, not the lift-off point.
        UserQ.OrderBy = " StLat"
    End Sub

    Private Sub LongitudeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LongitudeToolStripMenuItem.Click
        UserQ.OrderBy = " StLon"
    End Sub
#End Region

#End Region
#Region "Custom Query "
    Private Sub txtCustomTorNoEnd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCustomTorNoEnd.TextChanged

    End Sub

    Private Sub txtCustomRemarks_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCustomRemarks.TextChanged

        ' Each digit from 0 to 5 shows a fixed text. Anything else, including an empty box or a
        ' value such as "12", shows the unknown-type text.
        If txtCustomRemarks.Text = "1" Then
            lblRemarksVal.Text = "with large hail"
        ElseIf txtCustomRemarks.Text = "2" Then
            lblRemarksVal.Text = "with heavy rain"
        ElseIf txtCustomRemarks.Text = "3" Then
            lblRemarksVal.Text = "with large hail and heavy rain"
        ElseIf txtCustomRemarks.Text = "4" Then
            lblRemarksVal.Text = "no rain or hail"
        ElseIf txtCustomRemarks.Text = "5" Then
            lblRemarksVal.Text = "?"
        ElseIf txtCustomRemarks.Text = "0" Then
            lblRemarksVal.Text = "with large hail"
        Else
            lblRemarksVal.Text = "Unknow remark type"
        End If

    End Sub
    Private Sub grpCustomQ_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpCustomQ.Enter

    End Sub
#End Region

End Class
