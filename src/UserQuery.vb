Public Class UserQuery
    '*****
    'Used for all tornado searches and filtering
    '*****
    Public StartYear As Integer = 2000
    ''' <summary>
    ''' Default search years run from 2000 to 2005.
    ''' </summary>
    Public EndYear As Integer = 2005
    Public FLevel As Integer = 4
    ''' <summary>
    ''' The Integer 0 is converted to the String "0" here, which compiles only with Option Strict
    ''' Off.
    ''' </summary>
    Public State As String = 0
    Public MinFatals As Integer = 0
    Public MaxFatals As Integer = 1000
    Public MinDamage As Integer = 0
    Public MaxDamage As Integer = 1000
    ''' <summary>
    ''' Defaults from January 1, hour 0 to December 31, hour 24 span the whole year.
    ''' </summary>
    Public StartMonth As Integer = 1
    Public StartDay As Integer = 1
    Public StartTime As Integer = 0
    Public EndMonth As Integer = 12
    Public EndDay As Integer = 31
    Public EndTime As Integer = 24
    Public ShowCountyNames As Boolean = False
    Public ShowCountyPop As Boolean = True
    ''' <summary>
    ''' Twelve flags, all True, so no month is left out by default.
    ''' </summary>
    Public MonthsToShow As Boolean() = {True, True, True, True, True, True, True, True, True, True, True, True}
    ''' <summary>
    ''' These totals start at 0, the Integer default.
    ''' </summary>
    Public SumInjuries As Integer
    Public SumDeaths As Integer
    Public SumDamage As Integer
    Public SumTornados As Integer

    'In variables for temporary query storage: used to represent
    'gui query factors larger than the actual query items.  For example, a small VHD file is 100 times
    'larger than a normal one.  So we set the VHD File "TornadoSizeFacotr" to 100.
    'then make the other factors (LengthFactor, WidthFactor) 1: to get the correct size tornadoes on the screen
    Public WidthFactor As Integer = 250
    Public LengthFactor As Integer = 250
    Public TornadoSizeFactor As Integer = 3

    'Set by user: true: show date visulization tornadoes during animation and tornadoes during query
    'false: just show tornadoes for a year during animation and during query
    Public ShowDateVis As Boolean = False

    'Set by user: Used to adjust query results (by default they are ordered by year, month and day)
    Public OrderBy As String = "Year, Month, Day"
    Public OrderByDesc As String = "Desc"

    'The usere can enter in customo query. the format is: ShowQueryToForm + customQuery1 + "("+integerArray+")";
    'appended to every tornado query to filter the query results.
    'So as an example: ShowQueryToForm(TornadoData," where data>10" & "(",{1999,1998})
    Public CustomUserQ1 As String = ""
    Public customUserQ2 As String = ""

    'torType: if the user selects a forward or backward tornado path, it is set to
    '1 or 0 respectively. Make = to 2 or 3 to show tornado paths in race vis: 2: forward, 3: backward
    Public torType As Integer

End Class
