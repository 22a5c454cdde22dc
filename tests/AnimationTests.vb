''' <summary>
''' The animation and the tour over the rows of the last retrieve.
''' </summary>
Public Class AnimationTests

    <Fact>
    Public Sub PlayStepsForwardFromTheFirstRowAndBack()
        Using frm = Window.Open()
            Window.Retrieve(frm, 1999, 2003)
            ' Setting the speed slider and raising OnScroll by hand is expected to copy 10000 into
            ' the timer interval. Timer intervals are in milliseconds.
            frm.TrackBar3.Value = 10000
            Window.Raise(frm.TrackBar3, "OnScroll")
            Assert.Equal(10000, frm.anim_timer.Interval)

            ' Button1 starts the timer, but the test raises each tick itself, so nothing waits on
            ' the 10-second interval.
            frm.Button1.PerformClick()
            Assert.True(frm.anim_timer.Enabled)
            ' Each tick shows the next row of the 1999 to 2003 retrieve. The text gives the
            ' longitude without its sign.
            Window.Raise(frm.anim_timer, "OnTick")
            Assert.StartsWith("Location: 35.05,97.9", frm.txtCurrentTornado.Text)
            Window.Raise(frm.anim_timer, "OnTick")
            Assert.StartsWith("Location: 35.95,97.6", frm.txtCurrentTornado.Text)
            ' After two ticks the list is expected to hold two entries.
            Assert.Equal(2, frm.lstTornados.Items.Count)

            ' After reverse, the next tick steps back from the second row to the first.
            frm.btnReverse.PerformClick()
            Window.Raise(frm.anim_timer, "OnTick")
            Assert.StartsWith("Location: 35.05,97.9", frm.txtCurrentTornado.Text)

            frm.btnStop.PerformClick()
            Assert.False(frm.anim_timer.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub RetrieveAndTop50AfterPlayStartAtTheFirstRow()
        Using frm = Window.Open()
            ' Two ticks are played on the first retrieve. Then a second retrieve over 1950 to 2009
            ' must replace those list entries rather than add to them: 16 rows in total, starting
            ' with the 1955 Kansas row.
            Window.Retrieve(frm, 1950, 2009)
            frm.Button1.PerformClick()
            Window.Raise(frm.anim_timer, "OnTick")
            Window.Raise(frm.anim_timer, "OnTick")
            frm.btnPause.PerformClick()
            Window.Retrieve(frm, 1950, 2009)
            Assert.Equal("16", frm.txtTornadoTotal.Text)
            Assert.Equal(16, frm.lstTornados.Items.Count)
            Assert.StartsWith("Kansas: 5/25/1955", frm.lstTornados.Items(0).ToString())

            ' After play, stop and the Fatalities menu item, the total must stay 16 and the deaths
            ' box must read 281 for the same range.
            frm.Button1.PerformClick()
            Window.Raise(frm.anim_timer, "OnTick")
            frm.btnStop.PerformClick()
            frm.FatalatiesToolStripMenuItem.PerformClick()
            Assert.Equal("16", frm.txtTornadoTotal.Text)
            Assert.Equal("281", frm.txtDeath.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TourCentresTheMapOnTheTornado()
        Using frm = Window.Open()
            frm.TabControl1.SelectedTab = frm.TornadHistory
            ' Before any retrieve there is nothing to tour.
            Dim before As PointF = Window.Centre(frm)
            ' Button10 starts the tour that chunkTimer drives. With no rows retrieved, a tick must
            ' leave the map centre where it was. The second click turns the tour off again.
            frm.Button10.PerformClick()
            Window.Raise(frm.chunkTimer, "OnTick")
            Assert.Equal(before, Window.Centre(frm))
            frm.Button10.PerformClick()

            Window.Retrieve(frm, 1999, 1999)
            frm.Button10.PerformClick()
            Window.Raise(frm.chunkTimer, "OnTick")
            ' The single row retrieved for 1999 lies at 35.05 N, 97.9 W, so one tick centres the
            ' map at X -97.9, Y 35.05.
            Assert.Equal(New PointF(-97.9F, 35.05F), Window.Centre(frm))
            frm.Button10.PerformClick()
            Assert.False(frm.chunkTimer.Enabled)
        End Using
    End Sub

End Class
