' Stand-in for the shapefile classes of the MapWinGIS type library (Windows COM, not to be had):
' Point, Shape, Field, Extents and Shapefile with the members that Twister History calls. Reading
' and writing the .shp/.shx/.dbf files hand on to NetTopologySuite.IO.Esri.Shapefile. Like a COM
' call, a failure returns False instead of throwing.
Imports NetTopologySuite.Geometries
Imports NetTopologySuite.IO.Esri
Imports NetTopologySuite.IO.Esri.Shapefiles.Writers

Namespace MapWinGIS

    Public Class Point
        Public Property x As Double
        Public Property y As Double
        Public Property Z As Double
    End Class

    Public Class PointClass
        Inherits Point
    End Class

    ''' <summary>
    ''' Points of all parts in order; Parts holds the index of each part's first point.
    ''' </summary>
    Public Class Shape
        Public Property ShapeType As ShpfileType
        Friend Points As New List(Of Point)
        Friend Parts As New List(Of Integer) From {0}

        Public Function InsertPoint(ByVal NewPoint As Point, ByRef PointIndex As Integer) As Boolean
            If PointIndex < 0 Or PointIndex > Points.Count Then Return False
            Points.Insert(PointIndex, NewPoint)
            Return True
        End Function

        Public ReadOnly Property Point(ByVal PointIndex As Integer) As Point
            Get
                Return Points(PointIndex)
            End Get
        End Property
    End Class

    Public Class ShapeClass
        Inherits Shape
    End Class

    Public Class Field
        Public Property Name As String
        Public Property Type As FieldType
    End Class

    Public Class Extents
        Private m_xMin, m_yMin, m_xMax, m_yMax As Double

        ''' <summary>
        ''' The z bounds are dropped in this stub, while the MapWinGIS Extents keeps zMin and zMax.
        ''' </summary>
        Public Sub SetBounds(ByVal xMin As Double, ByVal yMin As Double, ByVal zMin As Double, ByVal xMax As Double, ByVal yMax As Double, ByVal zMax As Double)
            m_xMin = xMin
            m_yMin = yMin
            m_xMax = xMax
            m_yMax = yMax
        End Sub

        Public ReadOnly Property xMin As Double
            Get
                Return m_xMin
            End Get
        End Property
        Public ReadOnly Property yMin As Double
            Get
                Return m_yMin
            End Get
        End Property
        Public ReadOnly Property xMax As Double
            Get
                Return m_xMax
            End Get
        End Property
        Public ReadOnly Property yMax As Double
            Get
                Return m_yMax
            End Get
        End Property
    End Class

    Public Class Shapefile
        Friend ShapefileType As ShpfileType
        Friend Shapes As New List(Of Shape)
        Private m_Path As String
        Private m_Fields As New List(Of Field)
        Private m_Rows As New List(Of List(Of Object))

        Public Function Open(ByVal ShapefileName As String, Optional ByVal cBack As Object = Nothing) As Boolean
            Try
                Using reader = NetTopologySuite.IO.Esri.Shapefile.OpenRead(DriveC.LocalPath(ShapefileName))
                    Dim fields As New List(Of Field)
                    Dim readShapes As New List(Of Shape)
                    Dim rows As New List(Of List(Of Object))
                    For i As Integer = 0 To reader.Fields.Count - 1
                        ' Only the name is taken from the .dbf, so every field read here keeps the
                        ' default STRING_FIELD type. MapWinGIS reports the field's real type.
                        fields.Add(New Field With {.Name = reader.Fields(i).Name})
                    Next
                    While reader.Read()
                        readShapes.Add(ToShape(reader.Geometry))
                        Dim row As New List(Of Object)
                        For i As Integer = 0 To reader.Fields.Count - 1
                            row.Add(reader.Fields(i).Value)
                        Next
                        rows.Add(row)
                    End While
                    m_Path = ShapefileName
                    m_Fields = fields
                    Shapes = readShapes
                    m_Rows = rows
                End Using
                Return True
            Catch
                Return False
            End Try
        End Function

        Private Shared Function ToShape(ByVal g As Geometry) As Shape
            Dim shp As New Shape
            shp.Parts.Clear()
            For i As Integer = 0 To g.NumGeometries - 1
                Dim part As Geometry = g.GetGeometryN(i)
                Dim rings As New List(Of Geometry)
                If TypeOf part Is Polygon Then
                    shp.ShapeType = ShpfileType.SHP_POLYGON
                    rings.Add(CType(part, Polygon).ExteriorRing)
                    rings.AddRange(CType(part, Polygon).InteriorRings)
                Else
                    shp.ShapeType = If(TypeOf part Is LineString, ShpfileType.SHP_POLYLINE, ShpfileType.SHP_POINT)
                    rings.Add(part)
                End If
                For Each ring As Geometry In rings
                    shp.Parts.Add(shp.Points.Count)
                    For Each c As Coordinate In ring.Coordinates
                        shp.Points.Add(New Point With {.x = c.X, .y = c.Y})
                    Next
                Next
            Next
            Return shp
        End Function

        Public ReadOnly Property NumShapes As Integer
            Get
                Return Shapes.Count
            End Get
        End Property

        Public ReadOnly Property NumFields As Integer
            Get
                Return m_Fields.Count
            End Get
        End Property

        Public ReadOnly Property CellValue(ByVal FieldIndex As Integer, ByVal ShapeIndex As Integer) As Object
            Get
                Return m_Rows(ShapeIndex)(FieldIndex)
            End Get
        End Property

        Public ReadOnly Property Shape(ByVal ShapeIndex As Integer) As Shape
            Get
                Return Shapes(ShapeIndex)
            End Get
        End Property

        ''' <summary>
        ''' Fails when the folder of the new file does not exist.
        ''' </summary>
        Public Function CreateNew(ByVal ShapefileName As String, ByVal ShapefileType As ShpfileType) As Boolean
            If Not IO.Directory.Exists(IO.Path.GetDirectoryName(DriveC.LocalPath(ShapefileName))) Then Return False
            m_Path = ShapefileName
            Me.ShapefileType = ShapefileType
            Shapes.Clear()
            m_Fields.Clear()
            m_Rows.Clear()
            Return True
        End Function

        Public Function StartEditingShapes(Optional ByVal StartEditTable As Boolean = True, Optional ByVal cBack As Object = Nothing) As Boolean
            Return m_Path IsNot Nothing
        End Function

        Public Function EditInsertField(ByVal NewField As Field, ByRef FieldIndex As Integer, Optional ByVal cBack As Object = Nothing) As Boolean
            If FieldIndex < 0 Or FieldIndex > m_Fields.Count Then Return False
            m_Fields.Insert(FieldIndex, NewField)
            For Each row As List(Of Object) In m_Rows
                row.Insert(FieldIndex, Nothing)
            Next
            Return True
        End Function

        Public Function EditInsertShape(ByVal NewShape As Shape, ByRef ShapeIndex As Integer) As Boolean
            If ShapeIndex < 0 Or ShapeIndex > Shapes.Count Then Return False
            Shapes.Insert(ShapeIndex, NewShape)
            m_Rows.Insert(ShapeIndex, New List(Of Object)(New Object(m_Fields.Count - 1) {}))
            Return True
        End Function

        Public Function EditCellValue(ByVal FieldIndex As Integer, ByVal ShapeIndex As Integer, ByVal NewVal As Object) As Boolean
            If ShapeIndex < 0 Or ShapeIndex >= m_Rows.Count Or FieldIndex < 0 Or FieldIndex >= m_Fields.Count Then Return False
            m_Rows(ShapeIndex)(FieldIndex) = NewVal
            Return True
        End Function

        ''' <summary>
        ''' Writes the point shapefile with its table; dBASE field names are cut to ten letters.
        ''' </summary>
        Public Function StopEditingShapes(Optional ByVal ApplyChanges As Boolean = True, Optional ByVal StopEditTable As Boolean = True, Optional ByVal cBack As Object = Nothing) As Boolean
            If Not ApplyChanges Then Return True
            ' Only point shapefiles can be saved in this stub. Any other type fails with False,
            ' whereas MapWinGIS writes polylines and polygons as well.
            If ShapefileType <> ShpfileType.SHP_POINT Then Return False
            Try
                Dim options As New ShapefileWriterOptions(ShapeType.Point)
                For Each f As Field In m_Fields
                    Dim name As String = If(f.Name.Length > 10, f.Name.Substring(0, 10), f.Name)
                    Select Case f.Type
                        Case FieldType.INTEGER_FIELD
                            options.AddNumericInt32Field(name)
                        Case FieldType.DOUBLE_FIELD
                            options.AddNumericDoubleField(name)
                        Case Else
                            options.AddCharacterField(name, 254)
                    End Select
                Next
                Using writer = NetTopologySuite.IO.Esri.Shapefile.OpenWrite(DriveC.LocalPath(m_Path), options)
                    For i As Integer = 0 To Shapes.Count - 1
                        ' Only the first point of each shape is written, which matches the
                        ' point-only writer options above.
                        writer.Geometry = New NetTopologySuite.Geometries.Point(Shapes(i).Points(0).x, Shapes(i).Points(0).y)
                        For j As Integer = 0 To m_Fields.Count - 1
                            Dim v As Object = m_Rows(i)(j)
                            If v IsNot Nothing Then
                                Select Case m_Fields(j).Type
                                    Case FieldType.INTEGER_FIELD
                                        v = CInt(v)
                                    Case FieldType.DOUBLE_FIELD
                                        v = CDbl(v)
                                    Case Else
                                        v = CStr(v)
                                End Select
                            End If
                            writer.Fields(j).Value = v
                        Next
                        writer.Write()
                    Next
                End Using
                Return True
            Catch
                Return False
            End Try
        End Function

        ''' <summary>
        ''' The bounds of all shapes, Nothing when there are none.
        ''' </summary>
        Friend Function Bounds() As Extents
            If Shapes.Count = 0 Then Return Nothing
            Dim x1 As Double = Double.MaxValue, y1 As Double = Double.MaxValue
            Dim x2 As Double = Double.MinValue, y2 As Double = Double.MinValue
            For Each s As Shape In Shapes
                For Each p As Point In s.Points
                    x1 = Math.Min(x1, p.x)
                    y1 = Math.Min(y1, p.y)
                    x2 = Math.Max(x2, p.x)
                    y2 = Math.Max(y2, p.y)
                Next
            Next
            Dim ext As New Extents
            ext.SetBounds(x1, y1, 0, x2, y2, 0)
            Return ext
        End Function
    End Class

    Public Class ShapefileClass
        Inherits Shapefile
    End Class

End Namespace
