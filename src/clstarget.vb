Imports MapWinGIS
Imports System.Drawing

#Region " class Target"
''' <summary>
''' Keeps a list of circles for an AxMap and draws them all into one spatially referenced drawing
''' layer.
''' </summary>
Public Class clsTarget

	''' <summary>
	''' Visible set to False keeps a circle stored but skips it when drawing.
	''' </summary>
	Public Structure stCircle
		Public Center As MapWinGIS.Point
		Public Radius As Double
		Public RadiusUnits As DistanceUnits
		Public LineColor As Color
		Public FillColor As Color
		Public Visible As Boolean
	End Structure

	''' <summary>
	''' Each value is the unit's length in whole meters, used as a multiplier in PixelRadius, radius
	''' times RadiusUnits divided by MapUnits. Members that share 0 all count as Milimeter there:
	''' as radius units they are swapped for DefaultRadiusUnits, as map units they count as Meter.
	''' </summary>
	Public Enum DistanceUnits
		Milimeter = 0
		Centimeter = 0
		Decimeter = 0
		Meter = 1
		Decometer = 10
		Hectometer = 100
		Kilometer = 1000
		Inch = 0
		Foot = 0
		Yard = 1
		Chain = 20
		Furlong = 201
		Mile = 1609
		Degree = 111320
	End Enum


	'Member objects
	Dim m_count As Integer = -1
    ''' <summary>
    ''' m_count holds the highest used index, -1 when empty, and the array has m_count + 1 slots.
    ''' Count returns this index, not the number of circles.
    ''' </summary>
    Private m_circles() As stCircle
	Dim m_Acquiring As Boolean
	''' <summary>
	''' -1 means no drawing layer has been created yet.
	''' </summary>
	Dim m_handle As Integer = -1
	Dim m_Map As AxMapWinGIS.AxMap
	Dim m_Visible As Boolean

	Private m_DefaultRadiusUnits As DistanceUnits = DistanceUnits.Mile
	Private m_MapUnits As DistanceUnits


	'Methods

	' Add a target (circle) to collection
	' The overloads use Color.Empty as the default FillColor

	Public Function Add(ByVal Location As MapWinGIS.Point, _
	  ByVal Radius As Double, _
	  ByVal RadiusUnits As DistanceUnits, _
	  ByVal LineColor As Color, _
	  ByVal FillColor As Color) As Boolean

		Dim prjLocation As New MapWinGIS.Point
		' Circles are taken only while Acquiring is True.
		If Not (m_Acquiring) Then Return False
		m_count += 1
		' Grows the array by one slot and keeps the earlier circles.
		ReDim Preserve m_circles(0 To m_count)

		'Translate the Location point to Projection coordinates if possible
		'NOTE: assumes Point is in pixels
		If m_Map Is Nothing Then
			Throw New ApplicationException("Please set the Map property to the ActiveX Map object.")
		End If

		With m_Map
			' Location is read as a pixel position in the control and stored in projection
			' coordinates, so the circle keeps its place on the map when the view pans or zooms.
			.PixelToProj(Location.x, Location.y, prjLocation.x, prjLocation.y)
		End With

		With m_circles(m_count)
			.Center = prjLocation
			.Radius = Radius
			.RadiusUnits = RadiusUnits
			.LineColor = LineColor
			.FillColor = FillColor
			.Visible = True
		End With

		'Redraw circles
		Call DrawTargets()
		Return True

	End Function

	'Overloaded Add method with default for RadiusUnits
	Public Function Add(ByVal Location As MapWinGIS.Point, _
	  ByVal Radius As Double, _
	  ByVal LineColor As Color, _
	  ByVal FillColor As Color) As Boolean
		' The overloads without colours use a black outline and no fill. Those without units use
		' DefaultRadiusUnits.
		Add = Add(Location, _
		  Radius, _
		  m_DefaultRadiusUnits, _
		  LineColor, _
		  FillColor)
	End Function
	'Overloaded Add method with default for FillColor
	Public Function Add(ByVal Location As MapWinGIS.Point, _
	  ByVal Radius As Double, _
	  ByVal RadiusUnits As DistanceUnits, _
	  ByVal LineColor As Color) As Object
		Add = Add(Location, _
		  Radius, _
		  RadiusUnits, _
		  LineColor, _
		  Color.Empty)
	End Function
	'Overloaded Add method with defaults for RadiusUnits and FillColor
	Public Function Add(ByVal Location As MapWinGIS.Point, _
	  ByVal Radius As Double, _
	  ByVal LineColor As Color) As Object
		Add = Add(Location, _
		  Radius, _
		  m_DefaultRadiusUnits, _
		  LineColor, _
		  Color.Empty)
	End Function
	'Overloaded Add method with default for LineColor and FillColor
	Public Function Add(ByVal Location As MapWinGIS.Point, _
	  ByVal Radius As Double, _
	  ByVal RadiusUnits As DistanceUnits) As Object
		Add = Add(Location, _
		  Radius, _
		  RadiusUnits, _
		  Color.Black, _
		  Color.Empty)
	End Function
	'Overloaded Add method with default for LineColor and FillColor
	Public Function Add(ByVal Location As MapWinGIS.Point, _
	  ByVal Radius As Double) As Object
		Add = Add(Location, _
		  Radius, _
		  m_DefaultRadiusUnits, _
		  Color.Black, _
		  Color.Empty)
	End Function
	'Overloaded Add method that allows X and Y parameters instead
	'of a Location parameter
	Public Function Add(ByVal X As Double, _
	  ByVal Y As Double, _
	  ByVal Radius As Double, _
	  ByVal RadiusUnits As DistanceUnits, _
	  ByVal LineColor As Color, _
	  ByVal FillColor As Color) As Object
		' X and Y go through the same pixel-to-projection conversion as a Location point.
		Add = Add(NewPoint(X, Y), _
		  Radius, _
		  RadiusUnits, _
		  LineColor, _
		  FillColor)
	End Function


	'Overloaded Add that allows X and Y parameters instead
	'of a Location parameter and has a default for RadiusUnits
	Public Function Add(ByVal X As Double, _
	  ByVal Y As Double, _
	  ByVal Radius As Double, _
	  ByVal LineColor As Color, _
	  ByVal FillColor As Color) As Object
		Add = Add(NewPoint(X, Y), _
		  Radius, _
		  m_DefaultRadiusUnits, _
		  LineColor, _
		  FillColor)
	End Function

	'Overloaded Add that allows X and Y parameters instead
	'of a Location parameter and has a default for FillColor
	Public Function Add(ByVal X As Double, _
	  ByVal Y As Double, _
	  ByVal Radius As Double, _
	  ByVal RadiusUnits As DistanceUnits, _
	  ByVal LineColor As Color) As Object
		Add = Add(NewPoint(X, Y), _
		  Radius, _
		  RadiusUnits, _
		  LineColor, _
		  Color.Empty)
	End Function

	'Overloaded Add that allows X and Y parameters instead
	'of a Location parameter and has defaults for RadiusUnits and FillColor
	Public Function Add(ByVal X As Double, _
	  ByVal Y As Double, _
	  ByVal Radius As Double, _
	  ByVal LineColor As Color) As Object
		Add = Add(NewPoint(X, Y), _
		  Radius, _
		  m_DefaultRadiusUnits, _
		  LineColor)
	End Function

	'Overloaded Add that allows X and Y parameters instead
	'of a Location parameter and has defaults for LineColor and FillColor
	Public Function Add(ByVal X As Double, _
	  ByVal Y As Double, _
	  ByVal Radius As Double, _
	  ByVal RadiusUnits As DistanceUnits) As Object
		Add = Add(NewPoint(X, Y), _
		  Radius, _
		  RadiusUnits, _
		  Color.Black, _
		  Color.Empty)
	End Function

	'Overloaded Add that allows X and Y parameters instead
	'of a Location parameter and has defaults for LineColor and FillColor
	Public Function Add(ByVal X As Double, _
	  ByVal Y As Double, _
	  ByVal Radius As Double) As Object
		Add = Add(NewPoint(X, Y), _
		  Radius, _
		  m_DefaultRadiusUnits, _
		  Color.Black, _
		  Color.Empty)
	End Function

	Private Function NewPoint(ByVal X As Double, _
	  ByVal Y As Double) As MapWinGIS.Point
		Dim pt As New MapWinGIS.Point
		pt.x = X
		pt.y = Y
		NewPoint = pt
	End Function

  Public Sub DrawTargets()
        Dim i As Integer

        'If the array holds no circles then just exit the sub
        If m_count < 0 Then Exit Sub

        'If the m_Map property was never set then throw an error
        If m_Map Is Nothing Then
            Throw New _
            ApplicationException("Please set the Map property to" _
              & " the ActiveX Map object.")
        End If

        'If the drawing handle is something other than -1, then
        'somebody has already drawn on this form and given the
        'handle to our m_handle variable; therefore, let's clear
        'the existing drawing.
        If m_handle <> -1 Then
            ' The previous drawing is cleared before a new one is made, so each redraw replaces
            ' the circles instead of stacking copies.
            m_Map.ClearDrawing(m_handle)
        End If

        'Now create a new drawing and put the new handle from the
        'new drawing into m_handle
        m_handle = m_Map.NewDrawing(tkDrawReferenceList.dlSpatiallyReferencedList)

        'Now draw the circles using our circle handle
        With m_Map
            For i = 0 To m_count
                With m_circles(i)
                    If .Visible Then
                        ' Color.Empty means no fill. The fill is drawn before the outline so the
                        ' outline stays visible on top.
                        If Not (.FillColor.Equals(Color.Empty)) Then
                            ' ToWin32 packs the colour as 0x00BBGGRR, so Color.Red becomes 255.
                            m_Map.DrawCircle(.Center.x, _
                               .Center.y, _
                               PixelRadius(i), _
                              Convert.ToUInt32(ColorTranslator.ToWin32(.FillColor)), True)
                        End If
                        m_Map.DrawCircle(.Center.x, _
                           .Center.y, _
                           PixelRadius(i), _
                          Convert.ToUInt32(ColorTranslator.ToWin32(.LineColor)), False)
                    End If
                End With
            Next
        End With
    End Sub


    'Convert radii to pixel size
    Public Function PixelRadius(ByVal CircleIndex As Integer) As Double

        Dim X1, Y1, Y2 As Double

        With m_circles(CircleIndex)

            'Change circles with milimeter units
            If .RadiusUnits = DistanceUnits.Milimeter Then
                ' This rewrites the stored circle, so a later read of RadiusUnits returns the
                ' default units instead of 0.
                .RadiusUnits = m_DefaultRadiusUnits
            End If

            'Get the radius of of the circle in terms of the map
            'Projection units
            Y1 = .Center.y + (.Radius * .RadiusUnits / If(m_MapUnits = DistanceUnits.Milimeter, DistanceUnits.Meter, m_MapUnits))

        End With


        'Translate a map projection coordinate to a pixel location
        'in the MapWinGIS control. Only the Y values are important
        With m_Map
            ' Only the vertical pixel distance between the centre and a point one radius above it
            ' is used. X1 is discarded.
            .ProjToPixel(m_circles(CircleIndex).Center.x, Y1, X1, Y2)
            .ProjToPixel(m_circles(CircleIndex).Center.x, m_circles(CircleIndex).Center.y, X1, Y1)
        End With

        PixelRadius = Math.Abs(Y2 - Y1)

    End Function

    Public Sub Clear()
        m_Map.ClearDrawing(m_handle)
        'destroy the current circles array
        'and create an empty one.
        Erase m_circles
        ' After Clear, the next Add starts again at index 0 and DrawTargets creates a fresh
        ' drawing.
        m_count = -1
        m_handle = -1
    End Sub

	''' <summary>
	''' Only the flags change. Nothing is redrawn until DrawTargets is called.
	''' </summary>
	Public Sub HideAll()
		Dim i As Integer
		' Exit if no circles defined
		If m_count < 0 Then Exit Sub
		'Change the Visible property of all circles to False
		For i = 0 To m_count
			m_circles(i).Visible = False
		Next
	End Sub

	''' <summary>
	''' Like HideAll, this does not redraw by itself.
	''' </summary>
	Public Sub ShowAll()
		Dim i As Integer

		If m_count < 0 Then Exit Sub

		For i = 0 To m_count
			m_circles(i).Visible = True
		Next
	End Sub

	'Property Circle

	Default Public Property Circle(ByVal CircleIndex As Int32) As stCircle
		Get
			' stCircle is a structure, so Get returns a copy. Changing a field on it leaves the
			' stored circle as it was until it is assigned back through Set or a per-field
			' property.
			If Not IsValidIndex(CircleIndex) Then Exit Property
			Circle = m_circles(CircleIndex)
		End Get
		Set(ByVal Value As stCircle)
			If Not IsValidIndex(CircleIndex) Then Exit Property
			m_circles(CircleIndex) = Value
		End Set
	End Property


	'Property FillColor
	Public Property FillColor(ByVal CircleIndex As Integer) As Color
		Get
			If Not IsValidIndex(CircleIndex) Then Exit Property
			FillColor = m_circles(CircleIndex).FillColor
		End Get
		Set(ByVal Value As Color)
			If Not IsValidIndex(CircleIndex) Then Exit Property
			m_circles(CircleIndex).FillColor = Value
		End Set
	End Property

	'Property LineColor
	Public Property LineColor(ByVal CircleIndex As Integer) As Color
		Get
			If Not IsValidIndex(CircleIndex) Then Exit Property
			LineColor = m_circles(CircleIndex).LineColor
		End Get
		Set(ByVal Value As Color)
			If Not IsValidIndex(CircleIndex) Then Exit Property
			m_circles(CircleIndex).LineColor = Value
		End Set
	End Property

	''' <summary>
	''' Like the other per-circle setters, this does not redraw. Call DrawTargets to see the change.
	''' </summary>
	Public Property Radius(ByVal CircleIndex As Integer) As Double
		Get
			If Not IsValidIndex(CircleIndex) Then Exit Property
			Radius = m_circles(CircleIndex).Radius
		End Get
		Set(ByVal Value As Double)
			If Not IsValidIndex(CircleIndex) Then Exit Property
			m_circles(CircleIndex).Radius = Value
		End Set
	End Property

	Public Property RadiusUnits(ByVal CircleIndex) As DistanceUnits
		Get
			If Not IsValidIndex(CircleIndex) Then Exit Property
			RadiusUnits = m_circles(CircleIndex).RadiusUnits
		End Get
		Set(ByVal Value As DistanceUnits)
			If Not IsValidIndex(CircleIndex) Then Exit Property
			m_circles(CircleIndex).RadiusUnits = Value
		End Set
	End Property

	Public Property Center(ByVal CircleIndex) As MapWinGIS.Point
		Get
			If Not IsValidIndex(CircleIndex) Then Exit Property
			Center = m_circles(CircleIndex).Center
		End Get
		Set(ByVal Value As MapWinGIS.Point)
			If Not IsValidIndex(CircleIndex) Then Exit Property
			m_circles(CircleIndex).Center = Value
		End Set
	End Property

	''' <summary>
	''' X and Y are stored as projection coordinates as they stand, unlike Add, which converts from
	''' pixels.
	''' </summary>
	Public Sub SetCenter(ByVal CircleIndex As Integer, _
	  ByVal X As Double, ByVal Y As Double)

		If Not IsValidIndex(CircleIndex) Then Exit Sub
		Dim pt As New MapWinGIS.Point
		pt.x = X
		pt.y = Y
		m_circles(CircleIndex).Center = pt

	End Sub

	Private Function IsValidIndex(ByVal CircleIndex As Integer) As Boolean
		' An index outside 0 to m_count throws instead of returning False.
		If CircleIndex < 0 Then
			Throw New Exception("Must Specify postive index for CircleIndex.")
		End If
		If CircleIndex > m_count Then
			Throw New Exception("CircleIndex is outside the bounds of the array.")
		End If
		IsValidIndex = True
	End Function

	ReadOnly Property Count() As Integer
		Get
			Count = m_count
		End Get
	End Property

	'Property Acquiring
	Property Acquiring() As Boolean
		Get
			Acquiring = m_Acquiring
		End Get
		Set(ByVal Value As Boolean)
			m_Acquiring = Value
		End Set
	End Property

	'Property Map
	Property Map() As AxMapWinGIS.AxMap
		Get
			Return m_Map
		End Get
		Set(ByVal Value As AxMapWinGIS.AxMap)
			m_Map = Value
		End Set
	End Property

	#Region " Properties MapUnits and DefaultRadiusUnits"
	'Property MapUnits
	Public Property MapUnits() As DistanceUnits
		Get
			MapUnits = m_MapUnits
		End Get
		Set(ByVal Value As DistanceUnits)

			m_MapUnits = Value
		End Set
	End Property

	'Property DefaultRadiusUnits
	Public Property DefaultRadiusUnits() As DistanceUnits
		Get
			DefaultRadiusUnits = m_DefaultRadiusUnits
		End Get
		Set(ByVal Value As DistanceUnits)
			' The default also replaces zero-valued units when a circle is drawn.
			m_DefaultRadiusUnits = Value
		End Set
	End Property
	#End Region
End Class
#End Region
