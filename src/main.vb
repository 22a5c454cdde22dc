' Declares the state of a Windows Forms window that queries records over OLE DB and shows
' MapWinGIS images: its controls, a shared data adapter, a row-count marker, image and query
' objects, and a native GDI pixel-copy routine. No logic runs here. Controls declared WithEvents
' can be bound to handlers through Handles clauses. Every reference field without an initializer
' starts as Nothing and must be assigned before use.
Imports MapWinGIS.Shapefile



Imports System.Windows.Forms
Imports System.Drawing.Color
Imports System.Math
Imports System.Drawing
Imports MapWinGIS
Imports System.Runtime.InteropServices
Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class main
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents rewires any Handles-bound handlers whenever the field is assigned a new control,
    ''' so replacing it keeps its events connected.
    ''' </summary>
    Friend WithEvents chkShowMonthVis As System.Windows.Forms.CheckBox
    Friend WithEvents QueryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OrderByDateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MonthToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OrderByForceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OrderByInjuriesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OrderByDeathToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OrderByDimensionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents YearToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompleteDateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DescendingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AscendingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DescendingToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AscendingToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DescendingToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AscendingToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WidthDescendingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LengthDescendingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LocationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LatitudeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LongitudeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The custom-query text boxes below hold only strings, so year, number and range bounds typed
    ''' into them must be converted before any numeric comparison.
    ''' </summary>
    Friend WithEvents grpCustomQ As System.Windows.Forms.GroupBox
    Friend WithEvents txtCustomTorNo As System.Windows.Forms.TextBox
    Friend WithEvents txtCustomYearEnd As System.Windows.Forms.TextBox
    Friend WithEvents txtCustomYearStart As System.Windows.Forms.TextBox
    Friend WithEvents chkUseCustomQ As System.Windows.Forms.CheckBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblYearStartCustom As System.Windows.Forms.Label
    Friend WithEvents txtCustomDPI As System.Windows.Forms.TextBox
    Friend WithEvents txtcustomEventType As System.Windows.Forms.TextBox
    Friend WithEvents txtCustomTorNoEnd As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lblRemarksVal As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtCustomRemarks As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtCustomDPIMax As System.Windows.Forms.TextBox
    Friend WithEvents lblTypeDesc As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents CustomToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lstTornadoType As System.Windows.Forms.ListBox
#Region " Windows Form Designer generated code "

#End Region

#Region "*Variable declaration"
    'Shapefile variables
#End Region


    ''' <summary>
    ''' An OleDbDataAdapter fills a DataSet with the rows of its SelectCommand; it is Public, so any
    ''' code holding the form can replace or reuse it between queries.
    ''' </summary>
    Public da As OleDbDataAdapter
    ''' <summary>
    ''' The index of the last row of ds, -1 while there are none, as before the first query.
    ''' </summary>
    Public maxrows As Integer = -1
    Public UserQ As UserQuery
    ''' <summary>
    ''' The MapWinGIS.Image fields are declared without instances, so reading any of their members
    ''' before one is assigned raises a NullReferenceException.
    ''' </summary>
    Public imgTornado As MapWinGIS.Image
    Public imgDamage As MapWinGIS.Image
    Public imgDeath As MapWinGIS.Image
    Public imgInjury As MapWinGIS.Image
    Public imgIllinois As MapWinGIS.Image
    Public targ As clsTarget


    ''' <summary>
    ''' BitBlt copies a rectangle of pixels from the source device context to the destination using
    ''' the raster operation code in dwRop. DllImport supplies the body, which is why the function
    ''' is empty. It returns True when the copy succeeds. Handles obtained with Graphics.GetHdc must
    ''' be released with ReleaseHdc before that Graphics is used again.
    ''' </summary>
    <DllImport("gdi32.dll")> _
    Private Shared Function BitBlt(ByVal hdcDest As IntPtr, ByVal nXDest As Integer, ByVal nYDest As Integer, _
        ByVal nWidth As Integer, ByVal nHeight As Integer, _
        ByVal hdcSrc As IntPtr, ByVal nXSrc As Integer, ByVal nYSrc As Integer, _
        ByVal dwRop As Integer) As System.Boolean
    End Function

End Class
