''' <summary>
''' Holds one tornado record as public fields with no methods: date parts, times, positions, path
''' measures, casualty and damage counts, county codes and scale values. Numeric fields read 0 until
''' assigned.
''' </summary>
Public Class TornadoInstance
    Public Year As Integer = 0
    Public Num, Month, Day As Integer
    Public State As Double
    Public TornadoDate As System.DateTime
    Public Time As Double
    Public Zone, TorCount, TorType, Remarks, NumberOfStates, StateTor, SegmentNumber As Integer
    Public StLat, StLon, SpLat, SpLon As Double
    Public Length As Integer
    Public Ongd As Integer
    Public PathArea, FArea As Double
    Public Rotation, Width, Fatalities, Injuries, Damage As Integer
    Public FIPSFirstCounty, FIPSSecondCounty, FIPSThirdCounty, FipsFourthCounty As Integer
    Public FScale, DPI, Blank, Code As Integer


End Class
