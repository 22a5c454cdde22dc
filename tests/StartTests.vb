''' <summary>
''' Checks the window right after it opens on the shipped data: every layer file holds shapes, the
''' world and cities layers start visible and the other four hidden, Oklahoma and the map colour
''' button both show the colour held in MapPrefs.MapColor, and the state tree begins with All States
''' and has Oklahoma ticked.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartLoadsLayersColoursAndStateTree()
        Using frm = Window.Open()
            For Each sf In {frm.sfWorld, frm.sfCities, frm.sfCounties, frm.sfRoads, frm.sfRivers, frm.sfLakes}
                Assert.True(sf.NumShapes > 0)
            Next
            Assert.True(frm.AxMap1.get_LayerVisible(frm.MapPrefs.hndWorld))
            Assert.True(frm.AxMap1.get_LayerVisible(frm.MapPrefs.hndCities))
            For Each hnd In {frm.MapPrefs.hndCounties, frm.MapPrefs.hndRoads, frm.MapPrefs.hndRivers, frm.MapPrefs.hndLakes}
                Assert.False(frm.AxMap1.get_LayerVisible(hnd))
            Next

            ' Oklahoma is painted in the map colour, and the colour boxes show theirs.
            Dim x, y As Double
            ' The pixel of longitude -97.0, latitude 36.0 is rounded by CInt before it is read.
            frm.AxMap1.ProjToPixel(-97.0, 36.0, x, y)
            Dim mapColor As Color = Color.FromArgb(frm.MapPrefs.MapColor(0), frm.MapPrefs.MapColor(1), frm.MapPrefs.MapColor(2))
            Assert.Equal(mapColor.ToArgb(), Window.MapPicture(frm).GetPixel(CInt(x), CInt(y)).ToArgb())
            Assert.Equal(mapColor.ToArgb(), frm.btnMapColor.BackColor.ToArgb())
            Assert.Equal(Color.FromArgb(244, 215, 1).ToArgb(), frm.chkF3.BackColor.ToArgb())

            Assert.Equal("All States", frm.TreeView1.Nodes(0).Text)
            Assert.Equal("Oklahoma", frm.TreeView1.Nodes(40).Text)
            Assert.True(frm.TreeView1.Nodes(40).Checked)
        End Using
    End Sub

End Class
