' Stand-in for the image and grid classes of the MapWinGIS type library (Windows COM, not to be
' had): Image opens a picture; Grid opens an ESRI ASCII grid (.asc), and Utils.GridToImage colours
' its cells between the colour scheme's low and high values into an Image placed on the grid's
' extent. Only the members that Twister History calls.
Namespace MapWinGIS

    Public Class Image
        Friend Picture As Bitmap
        Friend Bounds As New Extents

        Public Function Open(ByVal ImageFileName As String, Optional ByVal FileType As ImageType = ImageType.USE_FILE_EXTENSION) As Boolean
            Try
                ' The placement is set to the picture's pixel size from (0, 0), so no world file
                ' is read. MapWinGIS places an image by its world file when one exists.
                Picture = New Bitmap(DriveC.LocalPath(ImageFileName))
                Bounds.SetBounds(0, 0, 0, Picture.Width, Picture.Height, 0)
                Return True
            Catch
                Return False
            End Try
        End Function
    End Class

    Public Class ImageClass
        Inherits Image
    End Class

    Public Class Grid
        Friend Columns, Rows As Integer
        Friend Left, Bottom, CellSize, NoData As Double
        Friend Values(,) As Double

        ''' <summary>
        ''' Only ESRI ASCII grids are offered here. The MapWinGIS filter lists every grid format
        ''' that the library can open.
        ''' </summary>
        Public ReadOnly Property CdlgFilter As String
            Get
                Return "ESRI ASCII Grid (*.asc)|*.asc"
            End Get
        End Property

        ''' <summary>
        ''' Reads the header (ncols, nrows, xllcorner or xllcenter, yllcorner or yllcenter,
        ''' cellsize, optional NODATA_value) and then the rows from north to south.
        ''' </summary>
        Public Function Open(ByVal Filename As String, Optional ByVal DataType As GridDataType = GridDataType.UnknownDataType, Optional ByVal InRam As Boolean = True, Optional ByVal FileType As GridFileType = GridFileType.UseExtension, Optional ByVal cBack As Object = Nothing) As Boolean
            Try
                Dim words As New Queue(Of String)(IO.File.ReadAllText(DriveC.LocalPath(Filename)).Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries))
                Dim centered As Boolean = False
                NoData = -9999
                While Not Char.IsDigit(words.Peek()(0)) And words.Peek()(0) <> "-"c
                    Dim key As String = words.Dequeue().ToLowerInvariant()
                    Dim value As Double = Double.Parse(words.Dequeue(), Globalization.CultureInfo.InvariantCulture)
                    Select Case key
                        Case "ncols" : Columns = CInt(value)
                        Case "nrows" : Rows = CInt(value)
                        Case "xllcorner" : Left = value
                        Case "yllcorner" : Bottom = value
                        Case "xllcenter" : Left = value : centered = True
                        Case "yllcenter" : Bottom = value : centered = True
                        Case "cellsize" : CellSize = value
                        Case "nodata_value" : NoData = value
                    End Select
                End While
                If centered Then
                    Left -= CellSize / 2
                    Bottom -= CellSize / 2
                End If
                ReDim Values(Rows - 1, Columns - 1)
                For r As Integer = 0 To Rows - 1
                    For c As Integer = 0 To Columns - 1
                        Values(r, c) = Double.Parse(words.Dequeue(), Globalization.CultureInfo.InvariantCulture)
                    Next
                Next
                Return True
            Catch
                Return False
            End Try
        End Function
    End Class

    Public Class GridColorScheme
        Friend LowValue, HighValue As Double
        Friend LowColor, HighColor As Color

        ''' <summary>
        ''' The Preset argument is ignored, so every preset gives the same green-to-pale ramp. In
        ''' MapWinGIS the preset chooses the scheme.
        ''' </summary>
        Public Sub UsePredefined(ByVal LowValue As Double, ByVal HighValue As Double, ByVal Preset As PredefinedColorScheme)
            Me.LowValue = LowValue
            Me.HighValue = HighValue
            ' Summer mountains: green lowlands up to pale summits.
            LowColor = Color.FromArgb(60, 140, 60)
            HighColor = Color.FromArgb(240, 235, 220)
        End Sub
    End Class

    Public Class Utils

        Public Function GridToImage(ByVal Grid As Grid, ByVal ci As GridColorScheme, Optional ByVal cBack As Object = Nothing) As Image
            Dim img As New Image
            img.Picture = New Bitmap(Grid.Columns, Grid.Rows)
            For r As Integer = 0 To Grid.Rows - 1
                For c As Integer = 0 To Grid.Columns - 1
                    Dim v As Double = Grid.Values(r, c)
                    If v <> Grid.NoData Then
                        Dim t As Double = Math.Max(0, Math.Min(1, (v - ci.LowValue) / (ci.HighValue - ci.LowValue)))
                        img.Picture.SetPixel(c, r, Color.FromArgb(CInt(ci.LowColor.R + t * (CInt(ci.HighColor.R) - ci.LowColor.R)), CInt(ci.LowColor.G + t * (CInt(ci.HighColor.G) - ci.LowColor.G)), CInt(ci.LowColor.B + t * (CInt(ci.HighColor.B) - ci.LowColor.B))))
                    End If
                Next
            Next
            img.Bounds.SetBounds(Grid.Left, Grid.Bottom, 0, Grid.Left + Grid.Columns * Grid.CellSize, Grid.Bottom + Grid.Rows * Grid.CellSize, 0)
            Return img
        End Function

    End Class

End Namespace
