Partial Public Class main
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    'Declare some global variables to this form/class
    Public sfWorld As New MapWinGIS.Shapefile
    Public sfCities As New MapWinGIS.Shapefile
    Public sfCounties As New MapWinGIS.Shapefile
    Public sfRoads As New MapWinGIS.Shapefile
    Public sfRivers As New MapWinGIS.Shapefile
    Public sfLakes As New MapWinGIS.Shapefile

    'Just have this declared already
    Public oTornado = New map_app.TornadoInstance

    'Create a collection of the tornadoes
    Public oTornadoList As New Microsoft.VisualBasic.Collection

    'create a dataset
    Public ds As New DataSet
    ''' <summary>
    ''' The first page of records starts at row 0, with its end marker at row 100.
    ''' </summary>
    Public intRow As Integer = 0
    Public intChunkEnd As Integer = 100

    ' create an instance of the application settings
    Public MapPrefs As New MapSettings

    ' direction of travel of tour
    Public intDirection As Int16 = EnumPlayDirection.Forward

    ' array of colors to be used for the fujita colors
    Public fColorArray(5) As Integer
    ''' <summary>
    ''' Declared by upper bound, so this holds 13 entries, indexes 0 to 12.
    ''' </summary>
    Public DateColorArray(12) As Integer

    ' page index of current launch
    Public intTourCounter As Integer = 0

    Public OkToFindNearest As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Other managed components are only released on an explicit Dispose, not from the
        ' finalizer.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form must still free its own resources either way.
        MyBase.Dispose(disposing)
    End Sub

End Class
