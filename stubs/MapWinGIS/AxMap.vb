' Stand-in for the MapWinGIS ActiveX map control (Windows COM, not to be had): a plain WinForms
' Control with the members that Twister History calls. It keeps layers (shapefiles and images),
' their visibility, colours, widths and sizes, labels and drawing lists, and paints them plainly.
' Colours are OLE colours (red + green*256 + blue*65536); point sizes, line widths and circle radii
' are pixels. One scale serves x and y.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports MapWinGIS

Namespace AxMapWinGIS

    Public Class _DMapEvents_MouseUpEvent
        Public button, shift, x, y As Integer

        Public Sub New(ByVal button As Integer, ByVal shift As Integer, ByVal x As Integer, ByVal y As Integer)
            Me.button = button
            Me.shift = shift
            Me.x = x
            Me.y = y
        End Sub
    End Class

    ''' <summary>
    ''' Pixel positions of the dragged box; top is above bottom, so top is the smaller value.
    ''' </summary>
    Public Class _DMapEvents_SelectBoxFinalEvent
        Public left, right, bottom, top As Integer

        Public Sub New(ByVal left As Integer, ByVal right As Integer, ByVal bottom As Integer, ByVal top As Integer)
            Me.left = left
            Me.right = right
            Me.bottom = bottom
            Me.top = top
        End Sub
    End Class

    Public Class AxMap
        Inherits Control
        Implements ISupportInitialize

        Private Class Label
            Public Text As String
            Public Color As UInteger
            Public X, Y As Double
            Public Justify As tkHJustification
        End Class

        Private Class Layer
            Public Source As Object
            Public Visible As Boolean
            Public FillColor As UInteger = &HC0C0C0UI
            Public LineColor As UInteger = 0
            Public PointColor As UInteger = &HFFUI
            Public LineWidth As Single = 1
            Public PointSize As Single = 4
            Public DrawLine As Boolean = True
            Public FillTransparency As Single = 1
            Public Stipple As tkLineStipple
            Public ShapeFill As New Dictionary(Of Integer, UInteger)
            Public ShapeLine As New Dictionary(Of Integer, UInteger)
            Public ShapePoint As New Dictionary(Of Integer, UInteger)
            Public Labels As New List(Of Label)
            Public LabelCollision As Boolean
        End Class

        ''' <summary>
        ''' One drawn figure: a circle (radius), a line (X2, Y2, width), a point (size) or a
        ''' polygon (Xs, Ys), in map coordinates.
        ''' </summary>
        Private Class Figure
            Public Kind As Char
            Public X, Y, X2, Y2, Size As Double
            Public Xs, Ys As Double()
            Public Color As UInteger
            Public Fill As Boolean
        End Class

        Private m_Layers As New List(Of Layer)
        Private m_Drawings As New SortedDictionary(Of Integer, List(Of Figure))
        Private m_NextDrawing As Integer = 0
        Private m_CenterX, m_CenterY As Double
        Private m_Scale As Double = 1
        Private m_DragStart, m_DragNow As System.Drawing.Point
        Private m_Dragging As Boolean

        ''' <summary>
        ''' OcxState is only stored and never read in this stub, unlike the real control, an AxHost
        ''' whose saved designer state is applied to the control.
        ''' </summary>
        Public Property OcxState As AxHost.State
        Public Property ZoomPercent As Double = 30
        Public Property CursorMode As tkCursorMode = tkCursorMode.cmZoomIn
        ''' <summary>
        ''' SendMouseDown is only stored in this stub, which has no mouse-down map event to raise,
        ''' unlike MapWinGIS, which raises MouseDownEvent when this is True.
        ''' </summary>
        Public Property SendMouseDown As Boolean
        Public Property SendMouseUp As Boolean

        Public Event ExtentsChanged As EventHandler
        Public Event DblClick As EventHandler
        Public Event MouseUpEvent(ByVal sender As Object, ByVal e As _DMapEvents_MouseUpEvent)
        Public Event SelectBoxFinal(ByVal sender As Object, ByVal e As _DMapEvents_SelectBoxFinalEvent)

        Public Sub New()
            BackColor = Color.White
            DoubleBuffered = True
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

#Region "Layers"
        ''' <summary>
        ''' Takes a Shapefile or an Image and gives its handle, anything else gives -1. The first
        ''' layer sets the view to its bounds.
        ''' </summary>
        Public Function AddLayer(ByVal [Object] As Object, ByVal Visible As Boolean) As Integer
            If Not (TypeOf [Object] Is Shapefile Or TypeOf [Object] Is MapWinGIS.Image) Then Return -1
            m_Layers.Add(New Layer With {.Source = [Object], .Visible = Visible})
            If m_Layers.Count = 1 AndAlso LayerBounds(m_Layers(0)) IsNot Nothing Then
                SetView(LayerBounds(m_Layers(0)))
            End If
            Invalidate()
            Return m_Layers.Count - 1
        End Function

        Private Shared Function LayerBounds(ByVal lyr As Layer) As Extents
            If TypeOf lyr.Source Is Shapefile Then Return CType(lyr.Source, Shapefile).Bounds()
            Return CType(lyr.Source, MapWinGIS.Image).Bounds
        End Function

        Public Function get_LayerVisible(ByVal LayerHandle As Integer) As Boolean
            Return m_Layers(LayerHandle).Visible
        End Function

        Public Sub set_LayerVisible(ByVal LayerHandle As Integer, ByVal Visible As Boolean)
            m_Layers(LayerHandle).Visible = Visible
            Invalidate()
        End Sub

        Public WriteOnly Property ShapeLayerFillTransparency(ByVal LayerHandle As Integer) As Single
            Set(ByVal value As Single)
                m_Layers(LayerHandle).FillTransparency = value
                Invalidate()
            End Set
        End Property

        Public WriteOnly Property ShapeLayerDrawLine(ByVal LayerHandle As Integer) As Boolean
            Set(ByVal value As Boolean)
                m_Layers(LayerHandle).DrawLine = value
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' A layer colour replaces the colours given to its single shapes.
        ''' </summary>
        Public Sub set_ShapeLayerFillColor(ByVal LayerHandle As Integer, ByVal Color As UInteger)
            m_Layers(LayerHandle).FillColor = Color
            m_Layers(LayerHandle).ShapeFill.Clear()
            Invalidate()
        End Sub

        Public Sub set_ShapeLayerLineColor(ByVal LayerHandle As Integer, ByVal Color As UInteger)
            m_Layers(LayerHandle).LineColor = Color
            m_Layers(LayerHandle).ShapeLine.Clear()
            Invalidate()
        End Sub

        Public Sub set_ShapeLayerPointColor(ByVal LayerHandle As Integer, ByVal Color As UInteger)
            m_Layers(LayerHandle).PointColor = Color
            m_Layers(LayerHandle).ShapePoint.Clear()
            Invalidate()
        End Sub

        Public Sub set_ShapeLayerLineWidth(ByVal LayerHandle As Integer, ByVal Width As Single)
            m_Layers(LayerHandle).LineWidth = Width
            Invalidate()
        End Sub

        Public Sub set_ShapeLayerPointSize(ByVal LayerHandle As Integer, ByVal Size As Single)
            m_Layers(LayerHandle).PointSize = Size
            Invalidate()
        End Sub

        Public Sub set_ShapeLayerLineStipple(ByVal LayerHandle As Integer, ByVal Stipple As tkLineStipple)
            m_Layers(LayerHandle).Stipple = Stipple
            Invalidate()
        End Sub

        Public Sub set_ShapeFillColor(ByVal LayerHandle As Integer, ByVal Shape As Integer, ByVal Color As UInteger)
            m_Layers(LayerHandle).ShapeFill(Shape) = Color
            Invalidate()
        End Sub

        Public Sub set_ShapePointColor(ByVal LayerHandle As Integer, ByVal Shape As Integer, ByVal Color As UInteger)
            m_Layers(LayerHandle).ShapePoint(Shape) = Color
            Invalidate()
        End Sub

        Public WriteOnly Property ShapeLineColor(ByVal LayerHandle As Integer, ByVal Shape As Integer) As UInteger
            Set(ByVal value As UInteger)
                m_Layers(LayerHandle).ShapeLine(Shape) = value
                Invalidate()
            End Set
        End Property
#End Region

#Region "Labels"
        Public Sub AddLabel(ByVal LayerHandle As Integer, ByVal Text As String, ByVal Color As UInteger, ByVal x As Double, ByVal y As Double, ByVal hJustification As tkHJustification)
            m_Layers(LayerHandle).Labels.Add(New Label With {.Text = Text, .Color = Color, .X = x, .Y = y, .Justify = hJustification})
            Invalidate()
        End Sub

        Public Sub ClearLabels(ByVal LayerHandle As Integer)
            m_Layers(LayerHandle).Labels.Clear()
            Invalidate()
        End Sub

        Public Sub LabelColor(ByVal LayerHandle As Integer, ByVal LabelFontColor As UInteger)
            For Each lbl As Label In m_Layers(LayerHandle).Labels
                lbl.Color = LabelFontColor
            Next
            Invalidate()
        End Sub

        ''' <summary>
        ''' With collision on, a label that would overlap one already painted is left out.
        ''' </summary>
        Public WriteOnly Property UseLabelCollision(ByVal LayerHandle As Integer) As Boolean
            Set(ByVal value As Boolean)
                m_Layers(LayerHandle).LabelCollision = value
                Invalidate()
            End Set
        End Property
#End Region

#Region "Drawings"
        ''' <summary>
        ''' The Projection argument is ignored here, so every figure is placed in map coordinates.
        ''' In MapWinGIS, dlScreenReferencedList makes a drawing whose coordinates are screen
        ''' pixels.
        ''' </summary>
        Public Function NewDrawing(ByVal Projection As tkDrawReferenceList) As Integer
            m_NextDrawing += 1
            m_Drawings.Add(m_NextDrawing, New List(Of Figure))
            Return m_NextDrawing
        End Function

        Public Sub ClearDrawing(ByVal DrawHandle As Integer)
            m_Drawings.Remove(DrawHandle)
            Invalidate()
        End Sub

        Public Sub ClearDrawings()
            m_Drawings.Clear()
            Invalidate()
        End Sub

        Private Sub AddFigure(ByVal DrawHandle As Integer, ByVal fig As Figure)
            If m_Drawings.ContainsKey(DrawHandle) Then
                m_Drawings(DrawHandle).Add(fig)
                Invalidate()
            End If
        End Sub

        Public Sub DrawCircleEx(ByVal LayerHandle As Integer, ByVal x As Double, ByVal y As Double, ByVal pixelRadius As Double, ByVal Color As UInteger, ByVal fill As Boolean)
            AddFigure(LayerHandle, New Figure With {.Kind = "C"c, .X = x, .Y = y, .Size = pixelRadius, .Color = Color, .Fill = fill})
        End Sub

        Public Sub DrawLineEx(ByVal LayerHandle As Integer, ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal pixelWidth As Integer, ByVal Color As UInteger)
            AddFigure(LayerHandle, New Figure With {.Kind = "L"c, .X = x1, .Y = y1, .X2 = x2, .Y2 = y2, .Size = pixelWidth, .Color = Color})
        End Sub

        Public Sub DrawPointEx(ByVal LayerHandle As Integer, ByVal x As Double, ByVal y As Double, ByVal pixelSize As Integer, ByVal Color As UInteger)
            AddFigure(LayerHandle, New Figure With {.Kind = "P"c, .X = x, .Y = y, .Size = pixelSize, .Color = Color})
        End Sub

        ''' <summary>
        ''' DrawCircle and DrawPolygon go to the newest drawing.
        ''' </summary>
        Public Sub DrawCircle(ByVal x As Double, ByVal y As Double, ByVal pixelRadius As Double, ByVal Color As UInteger, ByVal fill As Boolean)
            DrawCircleEx(m_NextDrawing, x, y, pixelRadius, Color, fill)
        End Sub

        Public Sub DrawPolygon(ByVal xPoints As Object, ByVal yPoints As Object, ByVal numPoints As Integer, ByVal Color As UInteger, ByVal fill As Boolean)
            Dim xs(numPoints - 1), ys(numPoints - 1) As Double
            For i As Integer = 0 To numPoints - 1
                xs(i) = xPoints(i)
                ys(i) = yPoints(i)
            Next
            AddFigure(m_NextDrawing, New Figure With {.Kind = "G"c, .Xs = xs, .Ys = ys, .Color = Color, .Fill = fill})
        End Sub
#End Region

#Region "View"
        ''' <summary>
        ''' The visible part of the map. Setting it fits the given box into the control and raises
        ''' ExtentsChanged.
        ''' </summary>
        Public Property Extents As Extents
            Get
                Dim ext As New Extents
                ext.SetBounds(m_CenterX - ViewWidth() * m_Scale / 2, m_CenterY - ViewHeight() * m_Scale / 2, 0, m_CenterX + ViewWidth() * m_Scale / 2, m_CenterY + ViewHeight() * m_Scale / 2, 0)
                Return ext
            End Get
            Set(ByVal value As Extents)
                SetView(value)
                RaiseEvent ExtentsChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Private Function ViewWidth() As Integer
            Return Math.Max(1, ClientSize.Width)
        End Function

        Private Function ViewHeight() As Integer
            Return Math.Max(1, ClientSize.Height)
        End Function

        Private Sub SetView(ByVal ext As Extents)
            m_CenterX = (ext.xMin + ext.xMax) / 2
            m_CenterY = (ext.yMin + ext.yMax) / 2
            m_Scale = Math.Max((ext.xMax - ext.xMin) / ViewWidth(), (ext.yMax - ext.yMin) / ViewHeight())
            If m_Scale <= 0 Then m_Scale = 1
            Invalidate()
        End Sub

        ''' <summary>
        ''' Shows the bounds of all layers.
        ''' </summary>
        Public Sub ZoomToMaxExtents()
            Dim x1 As Double = Double.MaxValue, y1 As Double = Double.MaxValue
            Dim x2 As Double = Double.MinValue, y2 As Double = Double.MinValue
            For Each lyr As Layer In m_Layers
                Dim b As Extents = LayerBounds(lyr)
                If b IsNot Nothing Then
                    x1 = Math.Min(x1, b.xMin)
                    y1 = Math.Min(y1, b.yMin)
                    x2 = Math.Max(x2, b.xMax)
                    y2 = Math.Max(y2, b.yMax)
                End If
            Next
            If x1 > x2 Then Exit Sub
            Dim ext As New Extents
            ext.SetBounds(x1, y1, 0, x2, y2, 0)
            Extents = ext
        End Sub

        Public Sub ProjToPixel(ByVal projX As Double, ByVal projY As Double, ByRef pixelX As Double, ByRef pixelY As Double)
            pixelX = (projX - m_CenterX) / m_Scale + ViewWidth() / 2
            pixelY = (m_CenterY - projY) / m_Scale + ViewHeight() / 2
        End Sub

        Public Sub PixelToProj(ByVal pixelX As Double, ByVal pixelY As Double, ByRef projX As Double, ByRef projY As Double)
            projX = m_CenterX + (pixelX - ViewWidth() / 2) * m_Scale
            projY = m_CenterY - (pixelY - ViewHeight() / 2) * m_Scale
        End Sub

        Public Sub Redraw()
            Invalidate()
        End Sub
#End Region

#Region "Mouse"
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button = MouseButtons.Left Then
                m_Dragging = True
                m_DragStart = e.Location
                m_DragNow = e.Location
            End If
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If Not m_Dragging Then Exit Sub
            If CursorMode = tkCursorMode.cmPan Then
                m_CenterX -= (e.X - m_DragNow.X) * m_Scale
                m_CenterY += (e.Y - m_DragNow.Y) * m_Scale
            End If
            m_DragNow = e.Location
            Invalidate()
        End Sub

        ''' <summary>
        ''' Zoom in and zoom out by a click about the point, ZoomPercent at a time; pan by a drag;
        ''' selection by a drag box, which raises SelectBoxFinal.
        ''' </summary>
        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If m_Dragging Then
                If CursorMode = tkCursorMode.cmPan Then
                    m_CenterX -= (e.X - m_DragNow.X) * m_Scale
                    m_CenterY += (e.Y - m_DragNow.Y) * m_Scale
                End If
                m_Dragging = False
                Dim x, y As Double
                PixelToProj(e.X, e.Y, x, y)
                Select Case CursorMode
                    Case tkCursorMode.cmZoomIn, tkCursorMode.cmZoomOut
                        Dim factor As Double = 1 - ZoomPercent / 100
                        If CursorMode = tkCursorMode.cmZoomOut Then factor = 1 / factor
                        m_CenterX = x
                        m_CenterY = y
                        m_Scale *= factor
                        RaiseEvent ExtentsChanged(Me, EventArgs.Empty)
                    Case tkCursorMode.cmPan
                        RaiseEvent ExtentsChanged(Me, EventArgs.Empty)
                    Case tkCursorMode.cmSelection
                        RaiseEvent SelectBoxFinal(Me, New _DMapEvents_SelectBoxFinalEvent(Math.Min(m_DragStart.X, e.X), Math.Max(m_DragStart.X, e.X), Math.Max(m_DragStart.Y, e.Y), Math.Min(m_DragStart.Y, e.Y)))
                End Select
                Invalidate()
            End If
            If SendMouseUp Then
                Dim button As Integer = If(e.Button = MouseButtons.Left, 1, If(e.Button = MouseButtons.Right, 2, 4))
                RaiseEvent MouseUpEvent(Me, New _DMapEvents_MouseUpEvent(button, CInt(ModifierKeys) >> 16, e.X, e.Y))
            End If
        End Sub

        Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
            MyBase.OnDoubleClick(e)
            RaiseEvent DblClick(Me, e)
        End Sub
#End Region

#Region "Painting"
        Private Shared Function ToColor(ByVal OleColor As UInteger, Optional ByVal Alpha As Integer = 255) As Color
            Return Color.FromArgb(Alpha, CInt(OleColor And &HFFUI), CInt((OleColor >> 8) And &HFFUI), CInt((OleColor >> 16) And &HFFUI))
        End Function

        Private Function ToPixel(ByVal x As Double, ByVal y As Double) As PointF
            Dim px, py As Double
            ProjToPixel(x, y, px, py)
            Return New PointF(CSng(px), CSng(py))
        End Function

        ''' <summary>
        ''' Visible layers in order (polygons filled and outlined, lines, points), then labels,
        ''' then drawings.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.Clear(BackColor)
            For Each lyr As Layer In m_Layers
                If lyr.Visible Then PaintLayer(g, lyr)
            Next
            Dim taken As New List(Of RectangleF)
            For Each lyr As Layer In m_Layers
                If Not lyr.Visible Then Continue For
                For Each lbl As Label In lyr.Labels
                    If String.IsNullOrEmpty(lbl.Text) Then Continue For
                    Dim p As PointF = ToPixel(lbl.X, lbl.Y)
                    Dim size As SizeF = g.MeasureString(lbl.Text, Font)
                    If lbl.Justify = tkHJustification.hjRight Then p.X -= size.Width
                    Dim box As New RectangleF(p, size)
                    If lyr.LabelCollision AndAlso taken.Exists(Function(r) r.IntersectsWith(box)) Then Continue For
                    taken.Add(box)
                    Using b As New SolidBrush(ToColor(lbl.Color))
                        g.DrawString(lbl.Text, Font, b, p)
                    End Using
                Next
            Next
            For Each figures As List(Of Figure) In m_Drawings.Values
                For Each fig As Figure In figures
                    PaintFigure(g, fig)
                Next
            Next
            If m_Dragging And CursorMode = tkCursorMode.cmSelection Then
                Using pen As New Pen(Color.Black) With {.DashStyle = DashStyle.Dash}
                    g.DrawRectangle(pen, Math.Min(m_DragStart.X, m_DragNow.X), Math.Min(m_DragStart.Y, m_DragNow.Y), Math.Abs(m_DragNow.X - m_DragStart.X), Math.Abs(m_DragNow.Y - m_DragStart.Y))
                End Using
            End If
            MyBase.OnPaint(e)
        End Sub

        Private Sub PaintLayer(ByVal g As Graphics, ByVal lyr As Layer)
            If TypeOf lyr.Source Is MapWinGIS.Image Then
                Dim img As MapWinGIS.Image = CType(lyr.Source, MapWinGIS.Image)
                If img.Picture Is Nothing Then Exit Sub
                Dim topLeft As PointF = ToPixel(img.Bounds.xMin, img.Bounds.yMax)
                Dim bottomRight As PointF = ToPixel(img.Bounds.xMax, img.Bounds.yMin)
                g.DrawImage(img.Picture, RectangleF.FromLTRB(topLeft.X, topLeft.Y, bottomRight.X, bottomRight.Y))
                Exit Sub
            End If
            Dim sf As Shapefile = CType(lyr.Source, Shapefile)
            For i As Integer = 0 To sf.Shapes.Count - 1
                Dim shp As Shape = sf.Shapes(i)
                Dim c As UInteger
                If shp.ShapeType = ShpfileType.SHP_POINT Then
                    If Not lyr.ShapePoint.TryGetValue(i, c) Then c = lyr.PointColor
                    Using b As New SolidBrush(ToColor(c))
                        For Each pt As MapWinGIS.Point In shp.Points
                            Dim p As PointF = ToPixel(pt.x, pt.y)
                            g.FillEllipse(b, p.X - lyr.PointSize / 2, p.Y - lyr.PointSize / 2, lyr.PointSize, lyr.PointSize)
                        Next
                    End Using
                    Continue For
                End If
                Dim path As New GraphicsPath(FillMode.Alternate)
                For part As Integer = 0 To shp.Parts.Count - 1
                    Dim last As Integer = If(part + 1 < shp.Parts.Count, shp.Parts(part + 1), shp.Points.Count) - 1
                    Dim pts As New List(Of PointF)
                    For k As Integer = shp.Parts(part) To last
                        pts.Add(ToPixel(shp.Points(k).x, shp.Points(k).y))
                    Next
                    If pts.Count < 2 Then Continue For
                    If shp.ShapeType = ShpfileType.SHP_POLYGON Then
                        path.AddPolygon(pts.ToArray())
                    Else
                        path.StartFigure()
                        path.AddLines(pts.ToArray())
                    End If
                Next
                If shp.ShapeType = ShpfileType.SHP_POLYGON Then
                    If Not lyr.ShapeFill.TryGetValue(i, c) Then c = lyr.FillColor
                    Using b As New SolidBrush(ToColor(c, CInt(lyr.FillTransparency * 255)))
                        g.FillPath(b, path)
                    End Using
                End If
                If lyr.DrawLine Or shp.ShapeType <> ShpfileType.SHP_POLYGON Then
                    If Not lyr.ShapeLine.TryGetValue(i, c) Then c = lyr.LineColor
                    Using pen As New Pen(ToColor(c), lyr.LineWidth)
                        ' Every stipple other than lsNone is painted with the same dash in this
                        ' stub, unlike MapWinGIS, where each tkLineStipple value has its own
                        ' pattern, such as dotted or dash-dot.
                        If lyr.Stipple <> tkLineStipple.lsNone Then pen.DashStyle = DashStyle.Dash
                        g.DrawPath(pen, path)
                    End Using
                End If
                path.Dispose()
            Next
        End Sub

        Private Sub PaintFigure(ByVal g As Graphics, ByVal fig As Figure)
            Dim p As PointF = ToPixel(fig.X, fig.Y)
            Dim r As Single = CSng(fig.Size)
            Using pen As New Pen(ToColor(fig.Color), If(fig.Kind = "L"c, r, 1)), b As New SolidBrush(ToColor(fig.Color))
                Select Case fig.Kind
                    Case "C"c
                        If fig.Fill Then g.FillEllipse(b, p.X - r, p.Y - r, 2 * r, 2 * r) Else g.DrawEllipse(pen, p.X - r, p.Y - r, 2 * r, 2 * r)
                    Case "L"c
                        g.DrawLine(pen, p, ToPixel(fig.X2, fig.Y2))
                    Case "P"c
                        g.FillEllipse(b, p.X - r / 2, p.Y - r / 2, r, r)
                    Case "G"c
                        Dim pts(fig.Xs.Length - 1) As PointF
                        For i As Integer = 0 To pts.Length - 1
                            pts(i) = ToPixel(fig.Xs(i), fig.Ys(i))
                        Next
                        If fig.Fill Then g.FillPolygon(b, pts) Else g.DrawPolygon(pen, pts)
                End Select
            End Using
        End Sub
#End Region

    End Class

End Namespace
