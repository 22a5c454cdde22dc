''' <summary>
''' Holds the map's display state as public fields with no logic of its own: layer handles, show
''' flags, colors, marker sizes, intensity values and an animation rate. Colors kept as arrays store
''' red, green and blue in elements 0, 1 and 2, the layout GetRGB writes from a
''' System.Drawing.Color. The remark, fatality, damage and F-scale colors are single integers
''' instead. The handles stay 0 until code sets them.
''' </summary>
Public Class MapSettings
    Public Showcities As Boolean = True
    Public ShowCounties As Boolean = True

    ' Layer Handles
    Public hndWorld As Integer
    Public hndCities As Integer
    Public hndCounties As Integer
    Public hndRoads As Integer
    Public hndRivers As Integer
    Public hndLakes As Integer
    Public hndDrawing As Integer
    Public hndDrawTornado As Integer
    Public hndDrawTornadoPath As Integer
    Public hndDrawDamage As Integer
    Public hndDrawInjury As Integer
    Public hndDrawFatals As Integer
    Public hndEditLayer As Integer

    Public showDamage As Boolean = False
    Public ShowTornadoPaths As Boolean = False
    Public ShowTornado As Boolean = True
    Public ShowInjury As Boolean = False
    Public ShowDeath As Boolean = False

    ''' <summary>
    ''' Each default is a length-three literal. Swapping in a shorter array would make GetRGB throw
    ''' when it fills that array.
    ''' </summary>
    Public MapColor As Integer() = {0, 0, 0}
    Public MapRoadColor As Integer() = {90, 90, 90}
    Public MapRiverColor As Integer() = {192, 234, 252}
    Public MapLakeColor As Integer() = {192, 234, 252}
    Public MapCityColor As Integer() = {100, 100, 100}
    Public MapCountyColor As Integer() = {204, 204, 204}
    Public MapFAreaColor As Integer() = {255, 0, 0}
    ''' <summary>
    ''' F0Color through F5Color are six colors, the same count as the six-entry ShowForces array.
    ''' </summary>
    Public F0Color As Integer() = {153, 150, 150}
    Public F1Color As Integer() = {1, 164, 109}
    Public F2Color As Integer() = {50, 128, 192}
    Public F3Color As Integer() = {244, 215, 1}
    Public F4Color As Integer() = {255, 156, 42}
    Public F5Color As Integer() = {236, 62, 64}

    Public Month0Color As Integer() = {255, 250, 205} 'This color lt yellow is just used to show/contruct date vis.
    Public Month1Color As Integer() = {238, 233, 191}
    Public Month2Color As Integer() = {139, 137, 112}
    Public Month3Color As Integer() = {255, 165, 0}
    Public Month4Color As Integer() = {255, 127, 0}
    Public Month5Color As Integer() = {250, 128, 114}
    Public Month6Color As Integer() = {255, 69, 0}
    Public Month7Color As Integer() = {255, 106, 106}
    Public Month8Color As Integer() = {255, 182, 193}
    Public Month9Color As Integer() = {135, 206, 235}
    Public Month10Color As Integer() = {106, 90, 205}
    Public Month11Color As Integer() = {0, 0, 139}
    Public Month12Color As Integer() = {112, 147, 219}

    'Forces color (changes according to force)
    Public ShowForces() As Boolean = {True, True, True, True, True, True}

    'These variables detirmine what elements will be show: the element only shows if ShowColor is true.
    Public ShowFArea As Boolean = False

    'the color choosen by the user for different damages-- should be three different colors--
    'None normal, some, major
    Public RemarksColorNone As Integer
    ''' <summary>
    ''' These remark colors, like FatalsColor, DamageColor and FScaleColor, are plain integers with
    ''' no initializer, so they read 0 until set.
    ''' </summary>
    Public RemarksColorLargeHail As Integer
    Public RemarksColorHeavyRain As Integer
    Public RemarksColorHailRain As Integer
    Public RemarksColorNoHailRain As Integer

    Public FatalsColor As Integer
    Public FatalsSize As Double = 0.5
    Public DamageColor As Integer

    Public DamageSize As Double = 0.5
    Public FScaleColor As Integer

    Public CityIntensity As Integer = 1000
    Public CountyIntensity As Integer = 1000
    Public DeathIntensity As Integer = 5
    Public InjuryIntensity As Integer = 10
    Public DamageIntensity As Integer = 20

    Public animRate As Integer = 1500

    'Show Width as a path
    Public ShowWidth As Boolean = False
    Public showLength As Boolean = False

End Class

Module functions

    ''' <summary>
    ''' Copies the color's byte channels into the first three slots of the caller's array,
    ''' overwriting them in place. The array needs at least three elements or the write to index 2
    ''' throws. For example, FromArgb(255, 165, 0) yields {255, 165, 0}, the same value as
    ''' Month3Color.
    ''' </summary>
    Public Sub GetRGB(ByRef oColor As System.Drawing.Color, ByRef intRGB() As Integer)
        intRGB(0) = oColor.R
        intRGB(1) = oColor.G
        intRGB(2) = oColor.B
    End Sub

End Module
