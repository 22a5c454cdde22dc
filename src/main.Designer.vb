Partial Public Class main
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(main))
        Me.AxMap1 = New AxMapWinGIS.AxMap
        Me.mnu_map_right_click = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ZoomInToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ZoomOutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FrameAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MainToolStrip = New System.Windows.Forms.ToolStrip
        Me.btnZoomIn = New System.Windows.Forms.ToolStripButton
        Me.btnZoomOut = New System.Windows.Forms.ToolStripButton
        Me.btnPan = New System.Windows.Forms.ToolStripButton
        Me.btnFullExtents = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton
        Me.ViewTop50ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FatalatiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InjuriesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DamageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LengthOfPathToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LongestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WidestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton
        Me.ImportDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExportShapeFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ctrlStartYear = New System.Windows.Forms.TrackBar
        Me.txtStartYear = New System.Windows.Forms.TextBox
        Me.lblStartYear = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtEndYear = New System.Windows.Forms.TextBox
        Me.ctrlEndYear = New System.Windows.Forms.TrackBar
        Me.Button1 = New System.Windows.Forms.Button
        Me.anim_timer = New System.Windows.Forms.Timer(Me.components)
        Me.chkCities = New System.Windows.Forms.CheckBox
        Me.chkCounties = New System.Windows.Forms.CheckBox
        Me.chkRoads = New System.Windows.Forms.CheckBox
        Me.chkRivers = New System.Windows.Forms.CheckBox
        Me.chkLakes = New System.Windows.Forms.CheckBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.chunkTimer = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.chkLength = New System.Windows.Forms.CheckBox
        Me.chkWidth = New System.Windows.Forms.CheckBox
        Me.btnFAreaColor = New System.Windows.Forms.Button
        Me.chkBoxFArea = New System.Windows.Forms.CheckBox
        Me.txtDamage = New System.Windows.Forms.TextBox
        Me.chkCountyPop = New System.Windows.Forms.CheckBox
        Me.txtDeath = New System.Windows.Forms.TextBox
        Me.chkCountyNames = New System.Windows.Forms.CheckBox
        Me.txtInjury = New System.Windows.Forms.TextBox
        Me.chkF5 = New System.Windows.Forms.CheckBox
        Me.chkF4 = New System.Windows.Forms.CheckBox
        Me.chkF3 = New System.Windows.Forms.CheckBox
        Me.chkF2 = New System.Windows.Forms.CheckBox
        Me.chkF1 = New System.Windows.Forms.CheckBox
        Me.chkF0 = New System.Windows.Forms.CheckBox
        Me.chkCityNames = New System.Windows.Forms.CheckBox
        Me.chkShowPaths = New System.Windows.Forms.CheckBox
        Me.chkDamage = New System.Windows.Forms.CheckBox
        Me.chkDeath = New System.Windows.Forms.CheckBox
        Me.chkInjury = New System.Windows.Forms.CheckBox
        Me.chkTornado = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnMapColor = New System.Windows.Forms.Button
        Me.btnLakesColor = New System.Windows.Forms.Button
        Me.btnRiversColor = New System.Windows.Forms.Button
        Me.btnRoadsColor = New System.Windows.Forms.Button
        Me.btnCountiesColor = New System.Windows.Forms.Button
        Me.btnColorCities = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtTornadoTotal = New System.Windows.Forms.TextBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.lblDama = New System.Windows.Forms.Label
        Me.trkDamage = New System.Windows.Forms.TrackBar
        Me.Label15 = New System.Windows.Forms.Label
        Me.trkTorExag = New System.Windows.Forms.TrackBar
        Me.lblInjuries = New System.Windows.Forms.Label
        Me.lblFatals = New System.Windows.Forms.Label
        Me.lblCountyPop = New System.Windows.Forms.Label
        Me.lblCityPop = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.ctrlLength = New System.Windows.Forms.TrackBar
        Me.ctrlWidthThreash = New System.Windows.Forms.TrackBar
        Me.trkCityThreashold = New System.Windows.Forms.TrackBar
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.TrackBar2 = New System.Windows.Forms.TrackBar
        Me.TrackBar1 = New System.Windows.Forms.TrackBar
        Me.Label5 = New System.Windows.Forms.Label
        Me.trkCountyThreashold = New System.Windows.Forms.TrackBar
        Me.Button9 = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.TornadHistory = New System.Windows.Forms.TabPage
        Me.chkLocateTornado = New System.Windows.Forms.CheckBox
        Me.chkShowTorInfo = New System.Windows.Forms.CheckBox
        Me.Button10 = New System.Windows.Forms.Button
        Me.tvwTornados = New System.Windows.Forms.TreeView
        Me.lstTornados = New System.Windows.Forms.CheckedListBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.chkShowMonthVis = New System.Windows.Forms.CheckBox
        Me.btnMonth11 = New System.Windows.Forms.Button
        Me.btnMonth10 = New System.Windows.Forms.Button
        Me.btnMonth9 = New System.Windows.Forms.Button
        Me.btnMonth8 = New System.Windows.Forms.Button
        Me.btnMonth7 = New System.Windows.Forms.Button
        Me.btnMonth6 = New System.Windows.Forms.Button
        Me.btnMonth5 = New System.Windows.Forms.Button
        Me.btnMonth4 = New System.Windows.Forms.Button
        Me.btnMonth3 = New System.Windows.Forms.Button
        Me.btnMonth2 = New System.Windows.Forms.Button
        Me.btnMonth1 = New System.Windows.Forms.Button
        Me.btnMonth0 = New System.Windows.Forms.Button
        Me.lblAnimTimerTime = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.TrackBar3 = New System.Windows.Forms.TrackBar
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblStartYear2 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.txtEndYear2 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtStartYear2 = New System.Windows.Forms.TextBox
        Me.chkMonth11 = New System.Windows.Forms.CheckBox
        Me.chkMonth10 = New System.Windows.Forms.CheckBox
        Me.chkMonth9 = New System.Windows.Forms.CheckBox
        Me.chkMonth8 = New System.Windows.Forms.CheckBox
        Me.chkMonth6 = New System.Windows.Forms.CheckBox
        Me.chkMonth7 = New System.Windows.Forms.CheckBox
        Me.chkMonth5 = New System.Windows.Forms.CheckBox
        Me.chkMonth4 = New System.Windows.Forms.CheckBox
        Me.chkMonth3 = New System.Windows.Forms.CheckBox
        Me.chkMonth2 = New System.Windows.Forms.CheckBox
        Me.chkMonth1 = New System.Windows.Forms.CheckBox
        Me.chkMonth0 = New System.Windows.Forms.CheckBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.calTornadoDates = New System.Windows.Forms.MonthCalendar
        Me.btnStop = New System.Windows.Forms.Button
        Me.btnReverse = New System.Windows.Forms.Button
        Me.btnForward = New System.Windows.Forms.Button
        Me.btnPause = New System.Windows.Forms.Button
        Me.btnGetFile = New System.Windows.Forms.Button
        Me.btnDisplay = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.grpTornadoDesc = New System.Windows.Forms.GroupBox
        Me.txtCurrentTornado = New System.Windows.Forms.TextBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.QueryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OrderByDateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OrderByForceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OrderByInjuriesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OrderByDeathToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OrderByDimensionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MonthToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.YearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CompleteDateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DescendingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AscendingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DescendingToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.AscendingToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.DescendingToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.AscendingToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.WidthDescendingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LengthDescendingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LocationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LatitudeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LongitudeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.grpCustomQ = New System.Windows.Forms.GroupBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.chkUseCustomQ = New System.Windows.Forms.CheckBox
        Me.txtCustomYearStart = New System.Windows.Forms.TextBox
        Me.txtCustomYearEnd = New System.Windows.Forms.TextBox
        Me.txtCustomTorNo = New System.Windows.Forms.TextBox
        Me.txtCustomTorNoEnd = New System.Windows.Forms.TextBox
        Me.txtcustomEventType = New System.Windows.Forms.TextBox
        Me.txtCustomDPI = New System.Windows.Forms.TextBox
        Me.lblYearStartCustom = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtCustomRemarks = New System.Windows.Forms.TextBox
        Me.lblRemarksVal = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtCustomDPIMax = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.lblTypeDesc = New System.Windows.Forms.Label
        Me.CustomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.lstTornadoType = New System.Windows.Forms.ListBox
        CType(Me.AxMap1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnu_map_right_click.SuspendLayout()
        Me.MainToolStrip.SuspendLayout()
        CType(Me.ctrlStartYear, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrlEndYear, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.trkDamage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkTorExag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrlLength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrlWidthThreash, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkCityThreashold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkCountyThreashold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TornadHistory.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.TrackBar3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.grpTornadoDesc.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.grpCustomQ.SuspendLayout()
        Me.SuspendLayout()
        '
        'AxMap1
        '
        Me.AxMap1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AxMap1.ContextMenuStrip = Me.mnu_map_right_click
        Me.AxMap1.Enabled = True
        Me.AxMap1.Location = New System.Drawing.Point(229, 90)
        Me.AxMap1.Name = "AxMap1"
        Me.AxMap1.OcxState = CType(resources.GetObject("AxMap1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMap1.Size = New System.Drawing.Size(499, 432)
        Me.AxMap1.TabIndex = 0
        '
        'mnu_map_right_click
        '
        Me.mnu_map_right_click.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZoomInToolStripMenuItem, Me.ZoomOutToolStripMenuItem, Me.PanToolStripMenuItem, Me.FrameAllToolStripMenuItem})
        Me.mnu_map_right_click.Name = "mnu_map_right_click"
        Me.mnu_map_right_click.Size = New System.Drawing.Size(133, 92)
        '
        'ZoomInToolStripMenuItem
        '
        Me.ZoomInToolStripMenuItem.Name = "ZoomInToolStripMenuItem"
        Me.ZoomInToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.ZoomInToolStripMenuItem.Text = "Zoom  In"
        '
        'ZoomOutToolStripMenuItem
        '
        Me.ZoomOutToolStripMenuItem.Name = "ZoomOutToolStripMenuItem"
        Me.ZoomOutToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.ZoomOutToolStripMenuItem.Text = "Zoom Out"
        '
        'PanToolStripMenuItem
        '
        Me.PanToolStripMenuItem.Name = "PanToolStripMenuItem"
        Me.PanToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.PanToolStripMenuItem.Text = "Pan"
        '
        'FrameAllToolStripMenuItem
        '
        Me.FrameAllToolStripMenuItem.Name = "FrameAllToolStripMenuItem"
        Me.FrameAllToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.FrameAllToolStripMenuItem.Text = "Frame All"
        '
        'MainToolStrip
        '
        Me.MainToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnZoomIn, Me.btnZoomOut, Me.btnPan, Me.btnFullExtents, Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripDropDownButton1, Me.ToolStripSeparator1, Me.ToolStripDropDownButton2})
        Me.MainToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.MainToolStrip.Name = "MainToolStrip"
        Me.MainToolStrip.Size = New System.Drawing.Size(740, 25)
        Me.MainToolStrip.TabIndex = 2
        Me.MainToolStrip.Text = "Nav"
        '
        'btnZoomIn
        '
        Me.btnZoomIn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnZoomIn.Image = CType(resources.GetObject("btnZoomIn.Image"), System.Drawing.Image)
        Me.btnZoomIn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnZoomIn.Name = "btnZoomIn"
        Me.btnZoomIn.Size = New System.Drawing.Size(23, 22)
        Me.btnZoomIn.Text = "ZoomIn"
        '
        'btnZoomOut
        '
        Me.btnZoomOut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnZoomOut.Image = CType(resources.GetObject("btnZoomOut.Image"), System.Drawing.Image)
        Me.btnZoomOut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnZoomOut.Name = "btnZoomOut"
        Me.btnZoomOut.Size = New System.Drawing.Size(23, 22)
        Me.btnZoomOut.Text = "ToolStripButton2"
        '
        'btnPan
        '
        Me.btnPan.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPan.Image = CType(resources.GetObject("btnPan.Image"), System.Drawing.Image)
        Me.btnPan.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPan.Name = "btnPan"
        Me.btnPan.Size = New System.Drawing.Size(23, 22)
        Me.btnPan.Text = "ToolStripButton3"
        Me.btnPan.ToolTipText = "Pan"
        '
        'btnFullExtents
        '
        Me.btnFullExtents.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFullExtents.Image = CType(resources.GetObject("btnFullExtents.Image"), System.Drawing.Image)
        Me.btnFullExtents.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFullExtents.Name = "btnFullExtents"
        Me.btnFullExtents.Size = New System.Drawing.Size(23, 22)
        Me.btnFullExtents.Text = "ToolStripButton4"
        Me.btnFullExtents.ToolTipText = "Show Full Extents"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "Select"
        Me.ToolStripButton1.ToolTipText = "Select Area"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton2.Text = "ToolStripButton2"
        Me.ToolStripButton2.ToolTipText = "Take Picture of Map"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewTop50ToolStripMenuItem, Me.QueryToolStripMenuItem})
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(29, 22)
        Me.ToolStripDropDownButton1.Text = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.ToolTipText = "Run statis queries"
        '
        'ViewTop50ToolStripMenuItem
        '
        Me.ViewTop50ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FatalatiesToolStripMenuItem, Me.InjuriesToolStripMenuItem, Me.DamageToolStripMenuItem, Me.LengthOfPathToolStripMenuItem, Me.LongestToolStripMenuItem, Me.WidestToolStripMenuItem})
        Me.ViewTop50ToolStripMenuItem.Name = "ViewTop50ToolStripMenuItem"
        Me.ViewTop50ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ViewTop50ToolStripMenuItem.Text = "View Top 50"
        '
        'FatalatiesToolStripMenuItem
        '
        Me.FatalatiesToolStripMenuItem.Name = "FatalatiesToolStripMenuItem"
        Me.FatalatiesToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.FatalatiesToolStripMenuItem.Text = "Fatalities"
        '
        'InjuriesToolStripMenuItem
        '
        Me.InjuriesToolStripMenuItem.Name = "InjuriesToolStripMenuItem"
        Me.InjuriesToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.InjuriesToolStripMenuItem.Text = "Injuries"
        '
        'DamageToolStripMenuItem
        '
        Me.DamageToolStripMenuItem.Name = "DamageToolStripMenuItem"
        Me.DamageToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.DamageToolStripMenuItem.Text = "Damage"
        '
        'LengthOfPathToolStripMenuItem
        '
        Me.LengthOfPathToolStripMenuItem.Name = "LengthOfPathToolStripMenuItem"
        Me.LengthOfPathToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.LengthOfPathToolStripMenuItem.Text = "Length of Path"
        '
        'LongestToolStripMenuItem
        '
        Me.LongestToolStripMenuItem.Name = "LongestToolStripMenuItem"
        Me.LongestToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.LongestToolStripMenuItem.Text = "Longest"
        '
        'WidestToolStripMenuItem
        '
        Me.WidestToolStripMenuItem.Name = "WidestToolStripMenuItem"
        Me.WidestToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.WidestToolStripMenuItem.Text = "Widest"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripDropDownButton2
        '
        Me.ToolStripDropDownButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportDataToolStripMenuItem, Me.ExportShapeFileToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.ToolStripDropDownButton2.Image = CType(resources.GetObject("ToolStripDropDownButton2.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.Size = New System.Drawing.Size(29, 22)
        Me.ToolStripDropDownButton2.Text = "ToolStripDropDownButton2"
        '
        'ImportDataToolStripMenuItem
        '
        Me.ImportDataToolStripMenuItem.Name = "ImportDataToolStripMenuItem"
        Me.ImportDataToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.ImportDataToolStripMenuItem.Text = "Import data ..."
        '
        'ExportShapeFileToolStripMenuItem
        '
        Me.ExportShapeFileToolStripMenuItem.Name = "ExportShapeFileToolStripMenuItem"
        Me.ExportShapeFileToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.ExportShapeFileToolStripMenuItem.Text = "Export shape file..."
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DataToolStripMenuItem, Me.ProjectToolStripMenuItem})
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'DataToolStripMenuItem
        '
        Me.DataToolStripMenuItem.Name = "DataToolStripMenuItem"
        Me.DataToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.DataToolStripMenuItem.Text = "Data"
        '
        'ProjectToolStripMenuItem
        '
        Me.ProjectToolStripMenuItem.Name = "ProjectToolStripMenuItem"
        Me.ProjectToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.ProjectToolStripMenuItem.Text = "Project"
        '
        'ctrlStartYear
        '
        Me.ctrlStartYear.Location = New System.Drawing.Point(6, 237)
        Me.ctrlStartYear.Maximum = 2010
        Me.ctrlStartYear.Minimum = 1950
        Me.ctrlStartYear.Name = "ctrlStartYear"
        Me.ctrlStartYear.Size = New System.Drawing.Size(186, 45)
        Me.ctrlStartYear.TabIndex = 5
        Me.ctrlStartYear.Value = 1950
        '
        'txtStartYear
        '
        Me.txtStartYear.Location = New System.Drawing.Point(153, 9)
        Me.txtStartYear.Name = "txtStartYear"
        Me.txtStartYear.Size = New System.Drawing.Size(34, 20)
        Me.txtStartYear.TabIndex = 6
        Me.txtStartYear.Text = "1950"
        '
        'lblStartYear
        '
        Me.lblStartYear.AutoSize = True
        Me.lblStartYear.Location = New System.Drawing.Point(119, 9)
        Me.lblStartYear.Name = "lblStartYear"
        Me.lblStartYear.Size = New System.Drawing.Size(30, 13)
        Me.lblStartYear.TabIndex = 7
        Me.lblStartYear.Text = "From"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(119, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "To"
        '
        'txtEndYear
        '
        Me.txtEndYear.Location = New System.Drawing.Point(37, 25)
        Me.txtEndYear.Name = "txtEndYear"
        Me.txtEndYear.Size = New System.Drawing.Size(34, 20)
        Me.txtEndYear.TabIndex = 8
        Me.txtEndYear.Text = "1950"
        '
        'ctrlEndYear
        '
        Me.ctrlEndYear.Location = New System.Drawing.Point(6, 286)
        Me.ctrlEndYear.Maximum = 2010
        Me.ctrlEndYear.Minimum = 1950
        Me.ctrlEndYear.Name = "ctrlEndYear"
        Me.ctrlEndYear.Size = New System.Drawing.Size(186, 45)
        Me.ctrlEndYear.TabIndex = 10
        Me.ctrlEndYear.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.ctrlEndYear.Value = 1950
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(438, 7)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(45, 37)
        Me.Button1.TabIndex = 11
        Me.Button1.Text = "Play"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'anim_timer
        '
        Me.anim_timer.Interval = 1000
        '
        'chkCities
        '
        Me.chkCities.AutoSize = True
        Me.chkCities.Checked = True
        Me.chkCities.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCities.Location = New System.Drawing.Point(3, 22)
        Me.chkCities.Name = "chkCities"
        Me.chkCities.Size = New System.Drawing.Size(51, 17)
        Me.chkCities.TabIndex = 12
        Me.chkCities.Text = "Cities"
        Me.chkCities.UseVisualStyleBackColor = True
        '
        'chkCounties
        '
        Me.chkCounties.AutoSize = True
        Me.chkCounties.Location = New System.Drawing.Point(5, 63)
        Me.chkCounties.Name = "chkCounties"
        Me.chkCounties.Size = New System.Drawing.Size(67, 17)
        Me.chkCounties.TabIndex = 13
        Me.chkCounties.Text = "Counties"
        Me.chkCounties.UseVisualStyleBackColor = True
        '
        'chkRoads
        '
        Me.chkRoads.AutoSize = True
        Me.chkRoads.Location = New System.Drawing.Point(5, 105)
        Me.chkRoads.Name = "chkRoads"
        Me.chkRoads.Size = New System.Drawing.Size(57, 17)
        Me.chkRoads.TabIndex = 14
        Me.chkRoads.Text = "Roads"
        Me.chkRoads.UseVisualStyleBackColor = True
        '
        'chkRivers
        '
        Me.chkRivers.AutoSize = True
        Me.chkRivers.Location = New System.Drawing.Point(5, 122)
        Me.chkRivers.Name = "chkRivers"
        Me.chkRivers.Size = New System.Drawing.Size(56, 17)
        Me.chkRivers.TabIndex = 15
        Me.chkRivers.Text = "Rivers"
        Me.chkRivers.UseVisualStyleBackColor = True
        '
        'chkLakes
        '
        Me.chkLakes.AutoSize = True
        Me.chkLakes.Location = New System.Drawing.Point(5, 140)
        Me.chkLakes.Name = "chkLakes"
        Me.chkLakes.Size = New System.Drawing.Size(55, 17)
        Me.chkLakes.TabIndex = 16
        Me.chkLakes.Text = "Lakes"
        Me.chkLakes.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(14, 555)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(118, 24)
        Me.Button3.TabIndex = 18
        Me.Button3.Text = "Play Chunked"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'chunkTimer
        '
        Me.chunkTimer.Interval = 500
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TornadHistory)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(10, 90)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(213, 432)
        Me.TabControl1.TabIndex = 20
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.PictureBox2)
        Me.TabPage1.Controls.Add(Me.PictureBox1)
        Me.TabPage1.Controls.Add(Me.chkLength)
        Me.TabPage1.Controls.Add(Me.chkWidth)
        Me.TabPage1.Controls.Add(Me.btnFAreaColor)
        Me.TabPage1.Controls.Add(Me.chkBoxFArea)
        Me.TabPage1.Controls.Add(Me.txtDamage)
        Me.TabPage1.Controls.Add(Me.chkCountyPop)
        Me.TabPage1.Controls.Add(Me.txtDeath)
        Me.TabPage1.Controls.Add(Me.chkCountyNames)
        Me.TabPage1.Controls.Add(Me.txtInjury)
        Me.TabPage1.Controls.Add(Me.chkF5)
        Me.TabPage1.Controls.Add(Me.chkF4)
        Me.TabPage1.Controls.Add(Me.chkF3)
        Me.TabPage1.Controls.Add(Me.chkF2)
        Me.TabPage1.Controls.Add(Me.chkF1)
        Me.TabPage1.Controls.Add(Me.chkF0)
        Me.TabPage1.Controls.Add(Me.chkCityNames)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.chkShowPaths)
        Me.TabPage1.Controls.Add(Me.chkDamage)
        Me.TabPage1.Controls.Add(Me.chkDeath)
        Me.TabPage1.Controls.Add(Me.chkInjury)
        Me.TabPage1.Controls.Add(Me.lblStartYear)
        Me.TabPage1.Controls.Add(Me.txtStartYear)
        Me.TabPage1.Controls.Add(Me.chkTornado)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.btnMapColor)
        Me.TabPage1.Controls.Add(Me.btnLakesColor)
        Me.TabPage1.Controls.Add(Me.btnRiversColor)
        Me.TabPage1.Controls.Add(Me.btnRoadsColor)
        Me.TabPage1.Controls.Add(Me.btnCountiesColor)
        Me.TabPage1.Controls.Add(Me.btnColorCities)
        Me.TabPage1.Controls.Add(Me.chkCounties)
        Me.TabPage1.Controls.Add(Me.chkCities)
        Me.TabPage1.Controls.Add(Me.chkRoads)
        Me.TabPage1.Controls.Add(Me.chkRivers)
        Me.TabPage1.Controls.Add(Me.chkLakes)
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(205, 406)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Map"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(118, 283)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(18, 14)
        Me.PictureBox2.TabIndex = 52
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(118, 261)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(18, 14)
        Me.PictureBox1.TabIndex = 51
        Me.PictureBox1.TabStop = False
        '
        'chkLength
        '
        Me.chkLength.AutoSize = True
        Me.chkLength.Location = New System.Drawing.Point(77, 330)
        Me.chkLength.Name = "chkLength"
        Me.chkLength.Size = New System.Drawing.Size(59, 17)
        Me.chkLength.TabIndex = 50
        Me.chkLength.Text = "Length"
        Me.chkLength.UseVisualStyleBackColor = True
        '
        'chkWidth
        '
        Me.chkWidth.AutoSize = True
        Me.chkWidth.Location = New System.Drawing.Point(7, 330)
        Me.chkWidth.Name = "chkWidth"
        Me.chkWidth.Size = New System.Drawing.Size(54, 17)
        Me.chkWidth.TabIndex = 49
        Me.chkWidth.Text = "Width"
        Me.chkWidth.UseVisualStyleBackColor = True
        '
        'btnFAreaColor
        '
        Me.btnFAreaColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFAreaColor.Location = New System.Drawing.Point(77, 241)
        Me.btnFAreaColor.Name = "btnFAreaColor"
        Me.btnFAreaColor.Size = New System.Drawing.Size(39, 13)
        Me.btnFAreaColor.TabIndex = 48
        Me.btnFAreaColor.UseVisualStyleBackColor = True
        '
        'chkBoxFArea
        '
        Me.chkBoxFArea.AutoSize = True
        Me.chkBoxFArea.Location = New System.Drawing.Point(6, 241)
        Me.chkBoxFArea.Name = "chkBoxFArea"
        Me.chkBoxFArea.Size = New System.Drawing.Size(48, 17)
        Me.chkBoxFArea.TabIndex = 47
        Me.chkBoxFArea.Text = "Area"
        Me.chkBoxFArea.UseVisualStyleBackColor = True
        '
        'txtDamage
        '
        Me.txtDamage.Location = New System.Drawing.Point(77, 307)
        Me.txtDamage.Margin = New System.Windows.Forms.Padding(0)
        Me.txtDamage.Name = "txtDamage"
        Me.txtDamage.Size = New System.Drawing.Size(58, 20)
        Me.txtDamage.TabIndex = 2
        '
        'chkCountyPop
        '
        Me.chkCountyPop.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkCountyPop.AutoSize = True
        Me.chkCountyPop.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkCountyPop.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCountyPop.Location = New System.Drawing.Point(79, 83)
        Me.chkCountyPop.Margin = New System.Windows.Forms.Padding(0)
        Me.chkCountyPop.Name = "chkCountyPop"
        Me.chkCountyPop.Size = New System.Drawing.Size(28, 19)
        Me.chkCountyPop.TabIndex = 46
        Me.chkCountyPop.Text = "Pop"
        Me.chkCountyPop.UseVisualStyleBackColor = True
        '
        'txtDeath
        '
        Me.txtDeath.Location = New System.Drawing.Point(77, 283)
        Me.txtDeath.Margin = New System.Windows.Forms.Padding(0)
        Me.txtDeath.Name = "txtDeath"
        Me.txtDeath.Size = New System.Drawing.Size(30, 20)
        Me.txtDeath.TabIndex = 1
        '
        'chkCountyNames
        '
        Me.chkCountyNames.AutoSize = True
        Me.chkCountyNames.Location = New System.Drawing.Point(20, 84)
        Me.chkCountyNames.Name = "chkCountyNames"
        Me.chkCountyNames.Size = New System.Drawing.Size(59, 17)
        Me.chkCountyNames.TabIndex = 45
        Me.chkCountyNames.Text = "Names"
        Me.chkCountyNames.UseVisualStyleBackColor = True
        '
        'txtInjury
        '
        Me.txtInjury.Location = New System.Drawing.Point(77, 259)
        Me.txtInjury.Margin = New System.Windows.Forms.Padding(0)
        Me.txtInjury.Name = "txtInjury"
        Me.txtInjury.Size = New System.Drawing.Size(30, 20)
        Me.txtInjury.TabIndex = 0
        '
        'chkF5
        '
        Me.chkF5.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkF5.AutoSize = True
        Me.chkF5.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkF5.Checked = True
        Me.chkF5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkF5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chkF5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkF5.Location = New System.Drawing.Point(131, 212)
        Me.chkF5.Margin = New System.Windows.Forms.Padding(2)
        Me.chkF5.Name = "chkF5"
        Me.chkF5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkF5.Size = New System.Drawing.Size(19, 19)
        Me.chkF5.TabIndex = 44
        Me.chkF5.Text = "5"
        Me.chkF5.UseVisualStyleBackColor = True
        '
        'chkF4
        '
        Me.chkF4.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkF4.AutoSize = True
        Me.chkF4.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkF4.Checked = True
        Me.chkF4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkF4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chkF4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkF4.Location = New System.Drawing.Point(111, 212)
        Me.chkF4.Margin = New System.Windows.Forms.Padding(2)
        Me.chkF4.Name = "chkF4"
        Me.chkF4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkF4.Size = New System.Drawing.Size(19, 19)
        Me.chkF4.TabIndex = 43
        Me.chkF4.Text = "4"
        Me.chkF4.UseVisualStyleBackColor = True
        '
        'chkF3
        '
        Me.chkF3.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkF3.AutoSize = True
        Me.chkF3.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkF3.Checked = True
        Me.chkF3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkF3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chkF3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkF3.Location = New System.Drawing.Point(89, 212)
        Me.chkF3.Margin = New System.Windows.Forms.Padding(2)
        Me.chkF3.Name = "chkF3"
        Me.chkF3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkF3.Size = New System.Drawing.Size(19, 19)
        Me.chkF3.TabIndex = 42
        Me.chkF3.Text = "3"
        Me.chkF3.UseVisualStyleBackColor = True
        '
        'chkF2
        '
        Me.chkF2.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkF2.AutoSize = True
        Me.chkF2.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkF2.Checked = True
        Me.chkF2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkF2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chkF2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkF2.Location = New System.Drawing.Point(65, 212)
        Me.chkF2.Margin = New System.Windows.Forms.Padding(2)
        Me.chkF2.Name = "chkF2"
        Me.chkF2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkF2.Size = New System.Drawing.Size(19, 19)
        Me.chkF2.TabIndex = 41
        Me.chkF2.Text = "2"
        Me.chkF2.UseVisualStyleBackColor = True
        '
        'chkF1
        '
        Me.chkF1.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkF1.AutoSize = True
        Me.chkF1.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkF1.Checked = True
        Me.chkF1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkF1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chkF1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkF1.Location = New System.Drawing.Point(43, 212)
        Me.chkF1.Margin = New System.Windows.Forms.Padding(2)
        Me.chkF1.Name = "chkF1"
        Me.chkF1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkF1.Size = New System.Drawing.Size(19, 19)
        Me.chkF1.TabIndex = 40
        Me.chkF1.Text = "1"
        Me.chkF1.UseVisualStyleBackColor = True
        '
        'chkF0
        '
        Me.chkF0.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkF0.AutoSize = True
        Me.chkF0.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkF0.Checked = True
        Me.chkF0.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkF0.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chkF0.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkF0.Location = New System.Drawing.Point(21, 212)
        Me.chkF0.Margin = New System.Windows.Forms.Padding(2)
        Me.chkF0.Name = "chkF0"
        Me.chkF0.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkF0.Size = New System.Drawing.Size(19, 19)
        Me.chkF0.TabIndex = 39
        Me.chkF0.Text = "0"
        Me.chkF0.UseVisualStyleBackColor = True
        '
        'chkCityNames
        '
        Me.chkCityNames.AutoSize = True
        Me.chkCityNames.Location = New System.Drawing.Point(20, 40)
        Me.chkCityNames.Name = "chkCityNames"
        Me.chkCityNames.Size = New System.Drawing.Size(59, 17)
        Me.chkCityNames.TabIndex = 38
        Me.chkCityNames.Text = "Names"
        Me.chkCityNames.UseVisualStyleBackColor = True
        '
        'chkShowPaths
        '
        Me.chkShowPaths.AutoSize = True
        Me.chkShowPaths.Location = New System.Drawing.Point(72, 190)
        Me.chkShowPaths.Name = "chkShowPaths"
        Me.chkShowPaths.Size = New System.Drawing.Size(53, 17)
        Me.chkShowPaths.TabIndex = 37
        Me.chkShowPaths.Text = "Paths"
        Me.chkShowPaths.UseVisualStyleBackColor = True
        '
        'chkDamage
        '
        Me.chkDamage.AutoSize = True
        Me.chkDamage.Location = New System.Drawing.Point(6, 308)
        Me.chkDamage.Name = "chkDamage"
        Me.chkDamage.Size = New System.Drawing.Size(66, 17)
        Me.chkDamage.TabIndex = 35
        Me.chkDamage.Text = "Damage"
        Me.chkDamage.UseVisualStyleBackColor = True
        '
        'chkDeath
        '
        Me.chkDeath.AutoSize = True
        Me.chkDeath.Location = New System.Drawing.Point(6, 283)
        Me.chkDeath.Name = "chkDeath"
        Me.chkDeath.Size = New System.Drawing.Size(60, 17)
        Me.chkDeath.TabIndex = 33
        Me.chkDeath.Text = "Deaths"
        Me.chkDeath.UseVisualStyleBackColor = True
        '
        'chkInjury
        '
        Me.chkInjury.AutoSize = True
        Me.chkInjury.Location = New System.Drawing.Point(6, 259)
        Me.chkInjury.Name = "chkInjury"
        Me.chkInjury.Size = New System.Drawing.Size(59, 17)
        Me.chkInjury.TabIndex = 31
        Me.chkInjury.Text = "Injuries"
        Me.chkInjury.UseVisualStyleBackColor = True
        '
        'chkTornado
        '
        Me.chkTornado.AutoSize = True
        Me.chkTornado.Checked = True
        Me.chkTornado.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTornado.Location = New System.Drawing.Point(6, 190)
        Me.chkTornado.Name = "chkTornado"
        Me.chkTornado.Size = New System.Drawing.Size(66, 17)
        Me.chkTornado.TabIndex = 29
        Me.chkTornado.Text = "Tornado"
        Me.chkTornado.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(28, 13)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "Map"
        '
        'btnMapColor
        '
        Me.btnMapColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMapColor.Location = New System.Drawing.Point(69, 6)
        Me.btnMapColor.Name = "btnMapColor"
        Me.btnMapColor.Size = New System.Drawing.Size(39, 13)
        Me.btnMapColor.TabIndex = 27
        Me.btnMapColor.UseVisualStyleBackColor = True
        '
        'btnLakesColor
        '
        Me.btnLakesColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLakesColor.Location = New System.Drawing.Point(71, 140)
        Me.btnLakesColor.Name = "btnLakesColor"
        Me.btnLakesColor.Size = New System.Drawing.Size(39, 13)
        Me.btnLakesColor.TabIndex = 24
        Me.btnLakesColor.UseVisualStyleBackColor = True
        '
        'btnRiversColor
        '
        Me.btnRiversColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRiversColor.Location = New System.Drawing.Point(71, 123)
        Me.btnRiversColor.Name = "btnRiversColor"
        Me.btnRiversColor.Size = New System.Drawing.Size(39, 13)
        Me.btnRiversColor.TabIndex = 23
        Me.btnRiversColor.UseVisualStyleBackColor = True
        '
        'btnRoadsColor
        '
        Me.btnRoadsColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRoadsColor.Location = New System.Drawing.Point(71, 105)
        Me.btnRoadsColor.Name = "btnRoadsColor"
        Me.btnRoadsColor.Size = New System.Drawing.Size(39, 13)
        Me.btnRoadsColor.TabIndex = 22
        Me.btnRoadsColor.UseVisualStyleBackColor = True
        '
        'btnCountiesColor
        '
        Me.btnCountiesColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCountiesColor.Location = New System.Drawing.Point(71, 65)
        Me.btnCountiesColor.Name = "btnCountiesColor"
        Me.btnCountiesColor.Size = New System.Drawing.Size(39, 13)
        Me.btnCountiesColor.TabIndex = 21
        Me.btnCountiesColor.UseVisualStyleBackColor = True
        '
        'btnColorCities
        '
        Me.btnColorCities.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColorCities.Location = New System.Drawing.Point(69, 24)
        Me.btnColorCities.Name = "btnColorCities"
        Me.btnColorCities.Size = New System.Drawing.Size(39, 13)
        Me.btnColorCities.TabIndex = 20
        Me.btnColorCities.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.txtTornadoTotal)
        Me.Panel1.Controls.Add(Me.txtEndYear)
        Me.Panel1.Location = New System.Drawing.Point(116, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(83, 186)
        Me.Panel1.TabIndex = 33
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(-1, 147)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(83, 13)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "Tornados Count" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtTornadoTotal
        '
        Me.txtTornadoTotal.Location = New System.Drawing.Point(13, 163)
        Me.txtTornadoTotal.Name = "txtTornadoTotal"
        Me.txtTornadoTotal.Size = New System.Drawing.Size(58, 20)
        Me.txtTornadoTotal.TabIndex = 3
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.TabPage2.Controls.Add(Me.lblDama)
        Me.TabPage2.Controls.Add(Me.trkDamage)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.trkTorExag)
        Me.TabPage2.Controls.Add(Me.lblInjuries)
        Me.TabPage2.Controls.Add(Me.lblFatals)
        Me.TabPage2.Controls.Add(Me.lblCountyPop)
        Me.TabPage2.Controls.Add(Me.lblCityPop)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.ctrlLength)
        Me.TabPage2.Controls.Add(Me.ctrlWidthThreash)
        Me.TabPage2.Controls.Add(Me.trkCityThreashold)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.TrackBar2)
        Me.TabPage2.Controls.Add(Me.TrackBar1)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.trkCountyThreashold)
        Me.TabPage2.Controls.Add(Me.Button9)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.TreeView1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(205, 406)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Filter"
        '
        'lblDama
        '
        Me.lblDama.AutoSize = True
        Me.lblDama.Location = New System.Drawing.Point(107, 324)
        Me.lblDama.Name = "lblDama"
        Me.lblDama.Size = New System.Drawing.Size(67, 13)
        Me.lblDama.TabIndex = 24
        Me.lblDama.Text = "Min Damage"
        Me.lblDama.Visible = False
        '
        'trkDamage
        '
        Me.trkDamage.BackColor = System.Drawing.SystemColors.Menu
        Me.trkDamage.LargeChange = 10
        Me.trkDamage.Location = New System.Drawing.Point(111, 334)
        Me.trkDamage.Maximum = 500
        Me.trkDamage.Minimum = 10
        Me.trkDamage.Name = "trkDamage"
        Me.trkDamage.Size = New System.Drawing.Size(86, 45)
        Me.trkDamage.TabIndex = 23
        Me.trkDamage.TickFrequency = 10
        Me.trkDamage.Value = 250
        Me.trkDamage.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(3, 213)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(95, 13)
        Me.Label15.TabIndex = 22
        Me.Label15.Text = "Tornado Emphasis"
        '
        'trkTorExag
        '
        Me.trkTorExag.BackColor = System.Drawing.SystemColors.Menu
        Me.trkTorExag.Location = New System.Drawing.Point(6, 226)
        Me.trkTorExag.Maximum = 50
        Me.trkTorExag.Minimum = 1
        Me.trkTorExag.Name = "trkTorExag"
        Me.trkTorExag.RightToLeftLayout = True
        Me.trkTorExag.Size = New System.Drawing.Size(86, 45)
        Me.trkTorExag.TabIndex = 21
        Me.trkTorExag.Value = 3
        '
        'lblInjuries
        '
        Me.lblInjuries.AutoSize = True
        Me.lblInjuries.Location = New System.Drawing.Point(150, 213)
        Me.lblInjuries.Name = "lblInjuries"
        Me.lblInjuries.Size = New System.Drawing.Size(50, 13)
        Me.lblInjuries.TabIndex = 20
        Me.lblInjuries.Text = "lblInjuries"
        '
        'lblFatals
        '
        Me.lblFatals.AutoSize = True
        Me.lblFatals.Location = New System.Drawing.Point(155, 274)
        Me.lblFatals.Name = "lblFatals"
        Me.lblFatals.Size = New System.Drawing.Size(45, 13)
        Me.lblFatals.TabIndex = 19
        Me.lblFatals.Text = "Label15"
        '
        'lblCountyPop
        '
        Me.lblCountyPop.AutoSize = True
        Me.lblCountyPop.Location = New System.Drawing.Point(100, 153)
        Me.lblCountyPop.Name = "lblCountyPop"
        Me.lblCountyPop.Size = New System.Drawing.Size(89, 13)
        Me.lblCountyPop.TabIndex = 18
        Me.lblCountyPop.Text = "CountyPopFactor"
        '
        'lblCityPop
        '
        Me.lblCityPop.AutoSize = True
        Me.lblCityPop.Location = New System.Drawing.Point(86, 94)
        Me.lblCityPop.Name = "lblCityPop"
        Me.lblCityPop.Size = New System.Drawing.Size(73, 13)
        Me.lblCityPop.TabIndex = 17
        Me.lblCityPop.Text = "CityPopFactor"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(8, 324)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(40, 13)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "Length"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(8, 274)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(35, 13)
        Me.Label13.TabIndex = 15
        Me.Label13.Text = "Width"
        '
        'ctrlLength
        '
        Me.ctrlLength.BackColor = System.Drawing.SystemColors.Menu
        Me.ctrlLength.LargeChange = 10
        Me.ctrlLength.Location = New System.Drawing.Point(8, 334)
        Me.ctrlLength.Maximum = 500
        Me.ctrlLength.Minimum = 10
        Me.ctrlLength.Name = "ctrlLength"
        Me.ctrlLength.Size = New System.Drawing.Size(86, 45)
        Me.ctrlLength.TabIndex = 14
        Me.ctrlLength.TickFrequency = 10
        Me.ctrlLength.Value = 250
        '
        'ctrlWidthThreash
        '
        Me.ctrlWidthThreash.BackColor = System.Drawing.SystemColors.Menu
        Me.ctrlWidthThreash.Location = New System.Drawing.Point(8, 284)
        Me.ctrlWidthThreash.Maximum = 500
        Me.ctrlWidthThreash.Minimum = 10
        Me.ctrlWidthThreash.Name = "ctrlWidthThreash"
        Me.ctrlWidthThreash.Size = New System.Drawing.Size(86, 45)
        Me.ctrlWidthThreash.SmallChange = 5
        Me.ctrlWidthThreash.TabIndex = 13
        Me.ctrlWidthThreash.TickFrequency = 10
        Me.ctrlWidthThreash.Value = 250
        '
        'trkCityThreashold
        '
        Me.trkCityThreashold.BackColor = System.Drawing.SystemColors.Menu
        Me.trkCityThreashold.Location = New System.Drawing.Point(4, 107)
        Me.trkCityThreashold.Maximum = 5000
        Me.trkCityThreashold.Minimum = 100
        Me.trkCityThreashold.Name = "trkCityThreashold"
        Me.trkCityThreashold.Size = New System.Drawing.Size(195, 45)
        Me.trkCityThreashold.SmallChange = 500
        Me.trkCityThreashold.TabIndex = 3
        Me.trkCityThreashold.TickFrequency = 500
        Me.trkCityThreashold.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.trkCityThreashold.Value = 500
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(107, 213)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Injuries"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(107, 274)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Fatalaties"
        '
        'TrackBar2
        '
        Me.TrackBar2.BackColor = System.Drawing.SystemColors.Menu
        Me.TrackBar2.Location = New System.Drawing.Point(109, 226)
        Me.TrackBar2.Maximum = 100
        Me.TrackBar2.Minimum = 1
        Me.TrackBar2.Name = "TrackBar2"
        Me.TrackBar2.Size = New System.Drawing.Size(89, 45)
        Me.TrackBar2.TabIndex = 10
        Me.TrackBar2.TickFrequency = 2
        Me.TrackBar2.Value = 5
        '
        'TrackBar1
        '
        Me.TrackBar1.BackColor = System.Drawing.SystemColors.Menu
        Me.TrackBar1.Location = New System.Drawing.Point(109, 284)
        Me.TrackBar1.Maximum = 100
        Me.TrackBar1.Minimum = 1
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(86, 45)
        Me.TrackBar1.TabIndex = 9
        Me.TrackBar1.TickFrequency = 2
        Me.TrackBar1.Value = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(1, 153)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(93, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "County Population"
        '
        'trkCountyThreashold
        '
        Me.trkCountyThreashold.BackColor = System.Drawing.SystemColors.Menu
        Me.trkCountyThreashold.Location = New System.Drawing.Point(2, 165)
        Me.trkCountyThreashold.Maximum = 5000
        Me.trkCountyThreashold.Minimum = 100
        Me.trkCountyThreashold.Name = "trkCountyThreashold"
        Me.trkCountyThreashold.Size = New System.Drawing.Size(193, 45)
        Me.trkCountyThreashold.SmallChange = 500
        Me.trkCountyThreashold.TabIndex = 7
        Me.trkCountyThreashold.TickFrequency = 500
        Me.trkCountyThreashold.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.trkCountyThreashold.Value = 500
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(59, 379)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(85, 21)
        Me.Button9.TabIndex = 6
        Me.Button9.Text = "Apply"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Show States"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 94)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "City Population"
        '
        'TreeView1
        '
        Me.TreeView1.CheckBoxes = True
        Me.TreeView1.Location = New System.Drawing.Point(4, 21)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(193, 73)
        Me.TreeView1.TabIndex = 2
        '
        'TornadHistory
        '
        Me.TornadHistory.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TornadHistory.Controls.Add(Me.lstTornadoType)
        Me.TornadHistory.Controls.Add(Me.chkLocateTornado)
        Me.TornadHistory.Controls.Add(Me.chkShowTorInfo)
        Me.TornadHistory.Controls.Add(Me.Button10)
        Me.TornadHistory.Controls.Add(Me.tvwTornados)
        Me.TornadHistory.Controls.Add(Me.lstTornados)
        Me.TornadHistory.Location = New System.Drawing.Point(4, 22)
        Me.TornadHistory.Name = "TornadHistory"
        Me.TornadHistory.Padding = New System.Windows.Forms.Padding(3)
        Me.TornadHistory.Size = New System.Drawing.Size(205, 406)
        Me.TornadHistory.TabIndex = 2
        Me.TornadHistory.Text = "Tornados"
        '
        'chkLocateTornado
        '
        Me.chkLocateTornado.AutoSize = True
        Me.chkLocateTornado.Location = New System.Drawing.Point(13, 361)
        Me.chkLocateTornado.Name = "chkLocateTornado"
        Me.chkLocateTornado.Size = New System.Drawing.Size(173, 17)
        Me.chkLocateTornado.TabIndex = 4
        Me.chkLocateTornado.Text = "Locate tornado while animating"
        Me.chkLocateTornado.UseVisualStyleBackColor = True
        '
        'chkShowTorInfo
        '
        Me.chkShowTorInfo.AutoSize = True
        Me.chkShowTorInfo.Location = New System.Drawing.Point(13, 341)
        Me.chkShowTorInfo.Name = "chkShowTorInfo"
        Me.chkShowTorInfo.Size = New System.Drawing.Size(147, 17)
        Me.chkShowTorInfo.TabIndex = 3
        Me.chkShowTorInfo.Text = "Show tornado Information"
        Me.chkShowTorInfo.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(6, 380)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(196, 20)
        Me.Button10.TabIndex = 2
        Me.Button10.Text = "Tour"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'tvwTornados
        '
        Me.tvwTornados.Location = New System.Drawing.Point(29, 265)
        Me.tvwTornados.Name = "tvwTornados"
        Me.tvwTornados.Size = New System.Drawing.Size(164, 23)
        Me.tvwTornados.TabIndex = 1
        Me.tvwTornados.Visible = False
        '
        'lstTornados
        '
        Me.lstTornados.FormattingEnabled = True
        Me.lstTornados.Location = New System.Drawing.Point(3, 6)
        Me.lstTornados.Name = "lstTornados"
        Me.lstTornados.Size = New System.Drawing.Size(193, 244)
        Me.lstTornados.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Info
        Me.TabPage3.Controls.Add(Me.chkShowMonthVis)
        Me.TabPage3.Controls.Add(Me.btnMonth11)
        Me.TabPage3.Controls.Add(Me.btnMonth10)
        Me.TabPage3.Controls.Add(Me.btnMonth9)
        Me.TabPage3.Controls.Add(Me.btnMonth8)
        Me.TabPage3.Controls.Add(Me.btnMonth7)
        Me.TabPage3.Controls.Add(Me.btnMonth6)
        Me.TabPage3.Controls.Add(Me.btnMonth5)
        Me.TabPage3.Controls.Add(Me.btnMonth4)
        Me.TabPage3.Controls.Add(Me.btnMonth3)
        Me.TabPage3.Controls.Add(Me.btnMonth2)
        Me.TabPage3.Controls.Add(Me.btnMonth1)
        Me.TabPage3.Controls.Add(Me.btnMonth0)
        Me.TabPage3.Controls.Add(Me.lblAnimTimerTime)
        Me.TabPage3.Controls.Add(Me.Label12)
        Me.TabPage3.Controls.Add(Me.TrackBar3)
        Me.TabPage3.Controls.Add(Me.Label10)
        Me.TabPage3.Controls.Add(Me.lblStartYear2)
        Me.TabPage3.Controls.Add(Me.Panel3)
        Me.TabPage3.Controls.Add(Me.ctrlEndYear)
        Me.TabPage3.Controls.Add(Me.chkMonth11)
        Me.TabPage3.Controls.Add(Me.ctrlStartYear)
        Me.TabPage3.Controls.Add(Me.chkMonth10)
        Me.TabPage3.Controls.Add(Me.chkMonth9)
        Me.TabPage3.Controls.Add(Me.chkMonth8)
        Me.TabPage3.Controls.Add(Me.chkMonth6)
        Me.TabPage3.Controls.Add(Me.chkMonth7)
        Me.TabPage3.Controls.Add(Me.chkMonth5)
        Me.TabPage3.Controls.Add(Me.chkMonth4)
        Me.TabPage3.Controls.Add(Me.chkMonth3)
        Me.TabPage3.Controls.Add(Me.chkMonth2)
        Me.TabPage3.Controls.Add(Me.chkMonth1)
        Me.TabPage3.Controls.Add(Me.chkMonth0)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(205, 406)
        Me.TabPage3.TabIndex = 3
        Me.TabPage3.Text = "Dates"
        '
        'chkShowMonthVis
        '
        Me.chkShowMonthVis.AutoSize = True
        Me.chkShowMonthVis.Location = New System.Drawing.Point(10, 364)
        Me.chkShowMonthVis.Name = "chkShowMonthVis"
        Me.chkShowMonthVis.Size = New System.Drawing.Size(154, 17)
        Me.chkShowMonthVis.TabIndex = 55
        Me.chkShowMonthVis.Text = "Show Monthly Visualization"
        Me.chkShowMonthVis.UseVisualStyleBackColor = True
        '
        'btnMonth11
        '
        Me.btnMonth11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMonth11.Location = New System.Drawing.Point(173, 196)
        Me.btnMonth11.Name = "btnMonth11"
        Me.btnMonth11.Size = New System.Drawing.Size(22, 12)
        Me.btnMonth11.TabIndex = 54
        Me.btnMonth11.UseVisualStyleBackColor = True
        '
        'btnMonth10
        '
        Me.btnMonth10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMonth10.Location = New System.Drawing.Point(173, 181)
        Me.btnMonth10.Name = "btnMonth10"
        Me.btnMonth10.Size = New System.Drawing.Size(22, 12)
        Me.btnMonth10.TabIndex = 53
        Me.btnMonth10.UseVisualStyleBackColor = True
        '
        'btnMonth9
        '
        Me.btnMonth9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMonth9.Location = New System.Drawing.Point(173, 163)
        Me.btnMonth9.Name = "btnMonth9"
        Me.btnMonth9.Size = New System.Drawing.Size(22, 12)
        Me.btnMonth9.TabIndex = 52
        Me.btnMonth9.UseVisualStyleBackColor = True
        '
        'btnMonth8
        '
        Me.btnMonth8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMonth8.Location = New System.Drawing.Point(173, 146)
        Me.btnMonth8.Name = "btnMonth8"
        Me.btnMonth8.Size = New System.Drawing.Size(22, 12)
        Me.btnMonth8.TabIndex = 51
        Me.btnMonth8.UseVisualStyleBackColor = True
        '
        'btnMonth7
        '
        Me.btnMonth7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMonth7.Location = New System.Drawing.Point(173, 131)
        Me.btnMonth7.Name = "btnMonth7"
        Me.btnMonth7.Size = New System.Drawing.Size(22, 12)
        Me.btnMonth7.TabIndex = 50
        Me.btnMonth7.UseVisualStyleBackColor = True
        '
        'btnMonth6
        '
        Me.btnMonth6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMonth6.Location = New System.Drawing.Point(173, 113)
        Me.btnMonth6.Name = "btnMonth6"
        Me.btnMonth6.Size = New System.Drawing.Size(22, 12)
        Me.btnMonth6.TabIndex = 49
        Me.btnMonth6.UseVisualStyleBackColor = True
        '
        'btnMonth5
        '
        Me.btnMonth5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMonth5.Location = New System.Drawing.Point(74, 196)
        Me.btnMonth5.Name = "btnMonth5"
        Me.btnMonth5.Size = New System.Drawing.Size(22, 12)
        Me.btnMonth5.TabIndex = 48
        Me.btnMonth5.UseVisualStyleBackColor = True
        '
        'btnMonth4
        '
        Me.btnMonth4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMonth4.Location = New System.Drawing.Point(74, 180)
        Me.btnMonth4.Name = "btnMonth4"
        Me.btnMonth4.Size = New System.Drawing.Size(22, 12)
        Me.btnMonth4.TabIndex = 47
        Me.btnMonth4.UseVisualStyleBackColor = True
        '
        'btnMonth3
        '
        Me.btnMonth3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMonth3.Location = New System.Drawing.Point(74, 163)
        Me.btnMonth3.Name = "btnMonth3"
        Me.btnMonth3.Size = New System.Drawing.Size(22, 12)
        Me.btnMonth3.TabIndex = 46
        Me.btnMonth3.UseVisualStyleBackColor = True
        '
        'btnMonth2
        '
        Me.btnMonth2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMonth2.Location = New System.Drawing.Point(74, 146)
        Me.btnMonth2.Name = "btnMonth2"
        Me.btnMonth2.Size = New System.Drawing.Size(22, 12)
        Me.btnMonth2.TabIndex = 45
        Me.btnMonth2.UseVisualStyleBackColor = True
        '
        'btnMonth1
        '
        Me.btnMonth1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMonth1.Location = New System.Drawing.Point(74, 130)
        Me.btnMonth1.Name = "btnMonth1"
        Me.btnMonth1.Size = New System.Drawing.Size(22, 12)
        Me.btnMonth1.TabIndex = 44
        Me.btnMonth1.UseVisualStyleBackColor = True
        '
        'btnMonth0
        '
        Me.btnMonth0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMonth0.Location = New System.Drawing.Point(74, 115)
        Me.btnMonth0.Name = "btnMonth0"
        Me.btnMonth0.Size = New System.Drawing.Size(22, 12)
        Me.btnMonth0.TabIndex = 43
        Me.btnMonth0.UseVisualStyleBackColor = True
        '
        'lblAnimTimerTime
        '
        Me.lblAnimTimerTime.AutoSize = True
        Me.lblAnimTimerTime.Location = New System.Drawing.Point(12, 74)
        Me.lblAnimTimerTime.Name = "lblAnimTimerTime"
        Me.lblAnimTimerTime.Size = New System.Drawing.Size(0, 13)
        Me.lblAnimTimerTime.TabIndex = 42
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(11, 6)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(87, 13)
        Me.Label12.TabIndex = 41
        Me.Label12.Text = "Animation Timing"
        '
        'TrackBar3
        '
        Me.TrackBar3.Location = New System.Drawing.Point(8, 23)
        Me.TrackBar3.Maximum = 10000
        Me.TrackBar3.Minimum = 250
        Me.TrackBar3.Name = "TrackBar3"
        Me.TrackBar3.Size = New System.Drawing.Size(90, 45)
        Me.TrackBar3.TabIndex = 40
        Me.TrackBar3.TickFrequency = 250
        Me.TrackBar3.Value = 250
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(7, 334)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(51, 13)
        Me.Label10.TabIndex = 39
        Me.Label10.Text = "End Year"
        '
        'lblStartYear2
        '
        Me.lblStartYear2.AutoSize = True
        Me.lblStartYear2.Location = New System.Drawing.Point(8, 220)
        Me.lblStartYear2.Name = "lblStartYear2"
        Me.lblStartYear2.Size = New System.Drawing.Size(54, 13)
        Me.lblStartYear2.TabIndex = 38
        Me.lblStartYear2.Text = "Start Year"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.txtEndYear2)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.txtStartYear2)
        Me.Panel3.Location = New System.Drawing.Point(109, 6)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(83, 101)
        Me.Panel3.TabIndex = 37
        '
        'txtEndYear2
        '
        Me.txtEndYear2.Location = New System.Drawing.Point(38, 49)
        Me.txtEndYear2.Name = "txtEndYear2"
        Me.txtEndYear2.Size = New System.Drawing.Size(34, 20)
        Me.txtEndYear2.TabIndex = 34
        Me.txtEndYear2.Text = "1950"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(11, 49)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(20, 13)
        Me.Label8.TabIndex = 36
        Me.Label8.Text = "To"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(5, 25)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 13)
        Me.Label9.TabIndex = 35
        Me.Label9.Text = "From"
        '
        'txtStartYear2
        '
        Me.txtStartYear2.Location = New System.Drawing.Point(37, 25)
        Me.txtStartYear2.Name = "txtStartYear2"
        Me.txtStartYear2.Size = New System.Drawing.Size(34, 20)
        Me.txtStartYear2.TabIndex = 8
        Me.txtStartYear2.Text = "1950"
        '
        'chkMonth11
        '
        Me.chkMonth11.AutoSize = True
        Me.chkMonth11.Checked = True
        Me.chkMonth11.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMonth11.Location = New System.Drawing.Point(103, 194)
        Me.chkMonth11.Name = "chkMonth11"
        Me.chkMonth11.Size = New System.Drawing.Size(75, 17)
        Me.chkMonth11.TabIndex = 16
        Me.chkMonth11.Text = "December"
        Me.chkMonth11.UseVisualStyleBackColor = True
        '
        'chkMonth10
        '
        Me.chkMonth10.AutoSize = True
        Me.chkMonth10.Checked = True
        Me.chkMonth10.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMonth10.Location = New System.Drawing.Point(103, 179)
        Me.chkMonth10.Name = "chkMonth10"
        Me.chkMonth10.Size = New System.Drawing.Size(75, 17)
        Me.chkMonth10.TabIndex = 15
        Me.chkMonth10.Text = "November"
        Me.chkMonth10.UseVisualStyleBackColor = True
        '
        'chkMonth9
        '
        Me.chkMonth9.AutoSize = True
        Me.chkMonth9.Checked = True
        Me.chkMonth9.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMonth9.Location = New System.Drawing.Point(103, 163)
        Me.chkMonth9.Name = "chkMonth9"
        Me.chkMonth9.Size = New System.Drawing.Size(64, 17)
        Me.chkMonth9.TabIndex = 14
        Me.chkMonth9.Text = "October"
        Me.chkMonth9.UseVisualStyleBackColor = True
        '
        'chkMonth8
        '
        Me.chkMonth8.AutoSize = True
        Me.chkMonth8.Checked = True
        Me.chkMonth8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMonth8.Location = New System.Drawing.Point(102, 144)
        Me.chkMonth8.Name = "chkMonth8"
        Me.chkMonth8.Size = New System.Drawing.Size(77, 17)
        Me.chkMonth8.TabIndex = 13
        Me.chkMonth8.Text = "September"
        Me.chkMonth8.UseVisualStyleBackColor = True
        '
        'chkMonth6
        '
        Me.chkMonth6.AutoSize = True
        Me.chkMonth6.Checked = True
        Me.chkMonth6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMonth6.Location = New System.Drawing.Point(103, 112)
        Me.chkMonth6.Name = "chkMonth6"
        Me.chkMonth6.Size = New System.Drawing.Size(44, 17)
        Me.chkMonth6.TabIndex = 12
        Me.chkMonth6.Text = "July"
        Me.chkMonth6.UseVisualStyleBackColor = True
        '
        'chkMonth7
        '
        Me.chkMonth7.AutoSize = True
        Me.chkMonth7.Checked = True
        Me.chkMonth7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMonth7.Location = New System.Drawing.Point(103, 128)
        Me.chkMonth7.Name = "chkMonth7"
        Me.chkMonth7.Size = New System.Drawing.Size(59, 17)
        Me.chkMonth7.TabIndex = 11
        Me.chkMonth7.Text = "August"
        Me.chkMonth7.UseVisualStyleBackColor = True
        '
        'chkMonth5
        '
        Me.chkMonth5.AutoSize = True
        Me.chkMonth5.Checked = True
        Me.chkMonth5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMonth5.Location = New System.Drawing.Point(13, 195)
        Me.chkMonth5.Name = "chkMonth5"
        Me.chkMonth5.Size = New System.Drawing.Size(49, 17)
        Me.chkMonth5.TabIndex = 10
        Me.chkMonth5.Text = "June"
        Me.chkMonth5.UseVisualStyleBackColor = True
        '
        'chkMonth4
        '
        Me.chkMonth4.AutoSize = True
        Me.chkMonth4.Checked = True
        Me.chkMonth4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMonth4.Location = New System.Drawing.Point(13, 179)
        Me.chkMonth4.Name = "chkMonth4"
        Me.chkMonth4.Size = New System.Drawing.Size(46, 17)
        Me.chkMonth4.TabIndex = 9
        Me.chkMonth4.Text = "May"
        Me.chkMonth4.UseVisualStyleBackColor = True
        '
        'chkMonth3
        '
        Me.chkMonth3.AutoSize = True
        Me.chkMonth3.Checked = True
        Me.chkMonth3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMonth3.Location = New System.Drawing.Point(13, 163)
        Me.chkMonth3.Name = "chkMonth3"
        Me.chkMonth3.Size = New System.Drawing.Size(46, 17)
        Me.chkMonth3.TabIndex = 8
        Me.chkMonth3.Text = "April"
        Me.chkMonth3.UseVisualStyleBackColor = True
        '
        'chkMonth2
        '
        Me.chkMonth2.AutoSize = True
        Me.chkMonth2.Checked = True
        Me.chkMonth2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMonth2.Location = New System.Drawing.Point(13, 146)
        Me.chkMonth2.Name = "chkMonth2"
        Me.chkMonth2.Size = New System.Drawing.Size(56, 17)
        Me.chkMonth2.TabIndex = 7
        Me.chkMonth2.Text = "March"
        Me.chkMonth2.UseVisualStyleBackColor = True
        '
        'chkMonth1
        '
        Me.chkMonth1.AutoSize = True
        Me.chkMonth1.Checked = True
        Me.chkMonth1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMonth1.Location = New System.Drawing.Point(13, 129)
        Me.chkMonth1.Name = "chkMonth1"
        Me.chkMonth1.Size = New System.Drawing.Size(67, 17)
        Me.chkMonth1.TabIndex = 6
        Me.chkMonth1.Text = "February"
        Me.chkMonth1.UseVisualStyleBackColor = True
        '
        'chkMonth0
        '
        Me.chkMonth0.AutoSize = True
        Me.chkMonth0.Checked = True
        Me.chkMonth0.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMonth0.Location = New System.Drawing.Point(13, 112)
        Me.chkMonth0.Name = "chkMonth0"
        Me.chkMonth0.Size = New System.Drawing.Size(63, 17)
        Me.chkMonth0.TabIndex = 5
        Me.chkMonth0.Text = "January"
        Me.chkMonth0.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(164, 36)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(59, 48)
        Me.Button2.TabIndex = 35
        Me.Button2.Text = "Clear Map"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'calTornadoDates
        '
        Me.calTornadoDates.Location = New System.Drawing.Point(619, 522)
        Me.calTornadoDates.MinDate = New Date(1950, 1, 1, 0, 0, 0, 0)
        Me.calTornadoDates.Name = "calTornadoDates"
        Me.calTornadoDates.TabIndex = 4
        Me.calTornadoDates.Visible = False
        '
        'btnStop
        '
        Me.btnStop.Location = New System.Drawing.Point(531, 7)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(46, 37)
        Me.btnStop.TabIndex = 26
        Me.btnStop.Text = "Stop"
        Me.btnStop.UseVisualStyleBackColor = True
        '
        'btnReverse
        '
        Me.btnReverse.Location = New System.Drawing.Point(396, 7)
        Me.btnReverse.Name = "btnReverse"
        Me.btnReverse.Size = New System.Drawing.Size(36, 37)
        Me.btnReverse.TabIndex = 27
        Me.btnReverse.Text = "<<"
        Me.btnReverse.UseVisualStyleBackColor = True
        '
        'btnForward
        '
        Me.btnForward.Location = New System.Drawing.Point(583, 7)
        Me.btnForward.Name = "btnForward"
        Me.btnForward.Size = New System.Drawing.Size(33, 37)
        Me.btnForward.TabIndex = 28
        Me.btnForward.Text = ">>"
        Me.btnForward.UseVisualStyleBackColor = True
        '
        'btnPause
        '
        Me.btnPause.Location = New System.Drawing.Point(489, 7)
        Me.btnPause.Name = "btnPause"
        Me.btnPause.Size = New System.Drawing.Size(36, 37)
        Me.btnPause.TabIndex = 29
        Me.btnPause.Text = "||"
        Me.btnPause.UseVisualStyleBackColor = True
        '
        'btnGetFile
        '
        Me.btnGetFile.Location = New System.Drawing.Point(1, 3)
        Me.btnGetFile.Name = "btnGetFile"
        Me.btnGetFile.Size = New System.Drawing.Size(148, 24)
        Me.btnGetFile.TabIndex = 34
        Me.btnGetFile.Text = "1. Retrieve Data"
        Me.btnGetFile.UseVisualStyleBackColor = True
        '
        'btnDisplay
        '
        Me.btnDisplay.Location = New System.Drawing.Point(10, 59)
        Me.btnDisplay.Name = "btnDisplay"
        Me.btnDisplay.Size = New System.Drawing.Size(148, 24)
        Me.btnDisplay.TabIndex = 33
        Me.btnDisplay.Text = "2. Display "
        Me.btnDisplay.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'grpTornadoDesc
        '
        Me.grpTornadoDesc.Controls.Add(Me.txtCurrentTornado)
        Me.grpTornadoDesc.Location = New System.Drawing.Point(229, 38)
        Me.grpTornadoDesc.Name = "grpTornadoDesc"
        Me.grpTornadoDesc.Size = New System.Drawing.Size(161, 196)
        Me.grpTornadoDesc.TabIndex = 35
        Me.grpTornadoDesc.TabStop = False
        '
        'txtCurrentTornado
        '
        Me.txtCurrentTornado.Location = New System.Drawing.Point(10, 18)
        Me.txtCurrentTornado.Multiline = True
        Me.txtCurrentTornado.Name = "txtCurrentTornado"
        Me.txtCurrentTornado.Size = New System.Drawing.Size(140, 162)
        Me.txtCurrentTornado.TabIndex = 0
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(164, 553)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(54, 25)
        Me.Button4.TabIndex = 36
        Me.Button4.Text = "Button4"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.btnGetFile)
        Me.Panel2.Controls.Add(Me.btnPause)
        Me.Panel2.Controls.Add(Me.btnForward)
        Me.Panel2.Controls.Add(Me.btnReverse)
        Me.Panel2.Controls.Add(Me.btnStop)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Location = New System.Drawing.Point(8, 32)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(626, 54)
        Me.Panel2.TabIndex = 37
        '
        'QueryToolStripMenuItem
        '
        Me.QueryToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OrderByDateToolStripMenuItem, Me.OrderByForceToolStripMenuItem, Me.OrderByInjuriesToolStripMenuItem, Me.OrderByDeathToolStripMenuItem, Me.OrderByDimensionsToolStripMenuItem, Me.LocationToolStripMenuItem, Me.CustomToolStripMenuItem})
        Me.QueryToolStripMenuItem.Name = "QueryToolStripMenuItem"
        Me.QueryToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.QueryToolStripMenuItem.Text = "Query"
        '
        'OrderByDateToolStripMenuItem
        '
        Me.OrderByDateToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DateToolStripMenuItem, Me.MonthToolStripMenuItem, Me.YearToolStripMenuItem, Me.CompleteDateToolStripMenuItem})
        Me.OrderByDateToolStripMenuItem.Name = "OrderByDateToolStripMenuItem"
        Me.OrderByDateToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.OrderByDateToolStripMenuItem.Text = "Order By Date"
        '
        'OrderByForceToolStripMenuItem
        '
        Me.OrderByForceToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DescendingToolStripMenuItem, Me.AscendingToolStripMenuItem})
        Me.OrderByForceToolStripMenuItem.Name = "OrderByForceToolStripMenuItem"
        Me.OrderByForceToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.OrderByForceToolStripMenuItem.Text = "Order By Force"
        '
        'OrderByInjuriesToolStripMenuItem
        '
        Me.OrderByInjuriesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DescendingToolStripMenuItem1, Me.AscendingToolStripMenuItem1})
        Me.OrderByInjuriesToolStripMenuItem.Name = "OrderByInjuriesToolStripMenuItem"
        Me.OrderByInjuriesToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.OrderByInjuriesToolStripMenuItem.Text = "Order By Injuries"
        '
        'OrderByDeathToolStripMenuItem
        '
        Me.OrderByDeathToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DescendingToolStripMenuItem2, Me.AscendingToolStripMenuItem2})
        Me.OrderByDeathToolStripMenuItem.Name = "OrderByDeathToolStripMenuItem"
        Me.OrderByDeathToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.OrderByDeathToolStripMenuItem.Text = "Order By Death"
        '
        'OrderByDimensionsToolStripMenuItem
        '
        Me.OrderByDimensionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WidthDescendingToolStripMenuItem, Me.LengthDescendingToolStripMenuItem})
        Me.OrderByDimensionsToolStripMenuItem.Name = "OrderByDimensionsToolStripMenuItem"
        Me.OrderByDimensionsToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.OrderByDimensionsToolStripMenuItem.Text = "Dimensions"
        '
        'DateToolStripMenuItem
        '
        Me.DateToolStripMenuItem.Name = "DateToolStripMenuItem"
        Me.DateToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.DateToolStripMenuItem.Text = "Day"
        '
        'MonthToolStripMenuItem
        '
        Me.MonthToolStripMenuItem.Name = "MonthToolStripMenuItem"
        Me.MonthToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.MonthToolStripMenuItem.Text = "Month"
        '
        'YearToolStripMenuItem
        '
        Me.YearToolStripMenuItem.Name = "YearToolStripMenuItem"
        Me.YearToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.YearToolStripMenuItem.Text = "Year"
        '
        'CompleteDateToolStripMenuItem
        '
        Me.CompleteDateToolStripMenuItem.CheckOnClick = True
        Me.CompleteDateToolStripMenuItem.Name = "CompleteDateToolStripMenuItem"
        Me.CompleteDateToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.CompleteDateToolStripMenuItem.Text = "Complete Date"
        '
        'DescendingToolStripMenuItem
        '
        Me.DescendingToolStripMenuItem.Name = "DescendingToolStripMenuItem"
        Me.DescendingToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.DescendingToolStripMenuItem.Text = "Descending"
        '
        'AscendingToolStripMenuItem
        '
        Me.AscendingToolStripMenuItem.Name = "AscendingToolStripMenuItem"
        Me.AscendingToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.AscendingToolStripMenuItem.Text = "Ascending"
        '
        'DescendingToolStripMenuItem1
        '
        Me.DescendingToolStripMenuItem1.Name = "DescendingToolStripMenuItem1"
        Me.DescendingToolStripMenuItem1.Size = New System.Drawing.Size(152, 22)
        Me.DescendingToolStripMenuItem1.Text = "Descending"
        '
        'AscendingToolStripMenuItem1
        '
        Me.AscendingToolStripMenuItem1.Name = "AscendingToolStripMenuItem1"
        Me.AscendingToolStripMenuItem1.Size = New System.Drawing.Size(152, 22)
        Me.AscendingToolStripMenuItem1.Text = "Ascending"
        '
        'DescendingToolStripMenuItem2
        '
        Me.DescendingToolStripMenuItem2.Name = "DescendingToolStripMenuItem2"
        Me.DescendingToolStripMenuItem2.Size = New System.Drawing.Size(152, 22)
        Me.DescendingToolStripMenuItem2.Text = "Descending"
        '
        'AscendingToolStripMenuItem2
        '
        Me.AscendingToolStripMenuItem2.Name = "AscendingToolStripMenuItem2"
        Me.AscendingToolStripMenuItem2.Size = New System.Drawing.Size(152, 22)
        Me.AscendingToolStripMenuItem2.Text = "Ascending"
        '
        'WidthDescendingToolStripMenuItem
        '
        Me.WidthDescendingToolStripMenuItem.Name = "WidthDescendingToolStripMenuItem"
        Me.WidthDescendingToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.WidthDescendingToolStripMenuItem.Text = "Width Descending"
        '
        'LengthDescendingToolStripMenuItem
        '
        Me.LengthDescendingToolStripMenuItem.Name = "LengthDescendingToolStripMenuItem"
        Me.LengthDescendingToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.LengthDescendingToolStripMenuItem.Text = "Length Descending"
        '
        'LocationToolStripMenuItem
        '
        Me.LocationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StateToolStripMenuItem, Me.LatitudeToolStripMenuItem, Me.LongitudeToolStripMenuItem})
        Me.LocationToolStripMenuItem.Name = "LocationToolStripMenuItem"
        Me.LocationToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.LocationToolStripMenuItem.Text = "Location"
        '
        'StateToolStripMenuItem
        '
        Me.StateToolStripMenuItem.Name = "StateToolStripMenuItem"
        Me.StateToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.StateToolStripMenuItem.Text = "State"
        '
        'LatitudeToolStripMenuItem
        '
        Me.LatitudeToolStripMenuItem.Name = "LatitudeToolStripMenuItem"
        Me.LatitudeToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.LatitudeToolStripMenuItem.Text = "Latitude"
        '
        'LongitudeToolStripMenuItem
        '
        Me.LongitudeToolStripMenuItem.Name = "LongitudeToolStripMenuItem"
        Me.LongitudeToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.LongitudeToolStripMenuItem.Text = "Longitude"
        '
        'grpCustomQ
        '
        Me.grpCustomQ.Controls.Add(Me.lblTypeDesc)
        Me.grpCustomQ.Controls.Add(Me.Label22)
        Me.grpCustomQ.Controls.Add(Me.Label21)
        Me.grpCustomQ.Controls.Add(Me.Label20)
        Me.grpCustomQ.Controls.Add(Me.txtCustomDPIMax)
        Me.grpCustomQ.Controls.Add(Me.Label19)
        Me.grpCustomQ.Controls.Add(Me.lblRemarksVal)
        Me.grpCustomQ.Controls.Add(Me.Label18)
        Me.grpCustomQ.Controls.Add(Me.Label17)
        Me.grpCustomQ.Controls.Add(Me.Label16)
        Me.grpCustomQ.Controls.Add(Me.lblYearStartCustom)
        Me.grpCustomQ.Controls.Add(Me.txtCustomDPI)
        Me.grpCustomQ.Controls.Add(Me.txtcustomEventType)
        Me.grpCustomQ.Controls.Add(Me.txtCustomTorNoEnd)
        Me.grpCustomQ.Controls.Add(Me.txtCustomRemarks)
        Me.grpCustomQ.Controls.Add(Me.txtCustomTorNo)
        Me.grpCustomQ.Controls.Add(Me.txtCustomYearEnd)
        Me.grpCustomQ.Controls.Add(Me.txtCustomYearStart)
        Me.grpCustomQ.Controls.Add(Me.chkUseCustomQ)
        Me.grpCustomQ.Controls.Add(Me.Button6)
        Me.grpCustomQ.Controls.Add(Me.Button5)
        Me.grpCustomQ.Location = New System.Drawing.Point(314, 157)
        Me.grpCustomQ.Name = "grpCustomQ"
        Me.grpCustomQ.Size = New System.Drawing.Size(346, 258)
        Me.grpCustomQ.TabIndex = 38
        Me.grpCustomQ.TabStop = False
        Me.grpCustomQ.Text = "Custom Query"
        Me.grpCustomQ.Visible = False
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(44, 211)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(133, 22)
        Me.Button5.TabIndex = 0
        Me.Button5.Text = "Set Query"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(194, 211)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(125, 23)
        Me.Button6.TabIndex = 1
        Me.Button6.Text = "Cancel"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'chkUseCustomQ
        '
        Me.chkUseCustomQ.AutoSize = True
        Me.chkUseCustomQ.Location = New System.Drawing.Point(44, 181)
        Me.chkUseCustomQ.Name = "chkUseCustomQ"
        Me.chkUseCustomQ.Size = New System.Drawing.Size(95, 17)
        Me.chkUseCustomQ.TabIndex = 2
        Me.chkUseCustomQ.Text = "Use this Query"
        Me.chkUseCustomQ.UseVisualStyleBackColor = True
        '
        'txtCustomYearStart
        '
        Me.txtCustomYearStart.Location = New System.Drawing.Point(130, 39)
        Me.txtCustomYearStart.Name = "txtCustomYearStart"
        Me.txtCustomYearStart.Size = New System.Drawing.Size(49, 20)
        Me.txtCustomYearStart.TabIndex = 3
        '
        'txtCustomYearEnd
        '
        Me.txtCustomYearEnd.Location = New System.Drawing.Point(264, 38)
        Me.txtCustomYearEnd.Name = "txtCustomYearEnd"
        Me.txtCustomYearEnd.Size = New System.Drawing.Size(43, 20)
        Me.txtCustomYearEnd.TabIndex = 4
        '
        'txtCustomTorNo
        '
        Me.txtCustomTorNo.Location = New System.Drawing.Point(130, 75)
        Me.txtCustomTorNo.Name = "txtCustomTorNo"
        Me.txtCustomTorNo.Size = New System.Drawing.Size(46, 20)
        Me.txtCustomTorNo.TabIndex = 5
        '
        'txtCustomTorNoEnd
        '
        Me.txtCustomTorNoEnd.Location = New System.Drawing.Point(264, 78)
        Me.txtCustomTorNoEnd.Name = "txtCustomTorNoEnd"
        Me.txtCustomTorNoEnd.Size = New System.Drawing.Size(59, 20)
        Me.txtCustomTorNoEnd.TabIndex = 7
        '
        'txtcustomEventType
        '
        Me.txtcustomEventType.Location = New System.Drawing.Point(130, 124)
        Me.txtcustomEventType.Name = "txtcustomEventType"
        Me.txtcustomEventType.Size = New System.Drawing.Size(38, 20)
        Me.txtcustomEventType.TabIndex = 8
        '
        'txtCustomDPI
        '
        Me.txtCustomDPI.Location = New System.Drawing.Point(130, 150)
        Me.txtCustomDPI.Name = "txtCustomDPI"
        Me.txtCustomDPI.Size = New System.Drawing.Size(54, 20)
        Me.txtCustomDPI.TabIndex = 9
        '
        'lblYearStartCustom
        '
        Me.lblYearStartCustom.AutoSize = True
        Me.lblYearStartCustom.Location = New System.Drawing.Point(75, 41)
        Me.lblYearStartCustom.Name = "lblYearStartCustom"
        Me.lblYearStartCustom.Size = New System.Drawing.Size(54, 13)
        Me.lblYearStartCustom.TabIndex = 10
        Me.lblYearStartCustom.Text = "Start Year"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(208, 39)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(51, 13)
        Me.Label16.TabIndex = 11
        Me.Label16.Text = "End Year"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(1, 81)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(131, 13)
        Me.Label17.TabIndex = 12
        Me.Label17.Text = "Tornado Number Minimum"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(208, 78)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(27, 13)
        Me.Label18.TabIndex = 13
        Me.Label18.Text = "Max"
        '
        'txtCustomRemarks
        '
        Me.txtCustomRemarks.Location = New System.Drawing.Point(130, 98)
        Me.txtCustomRemarks.Name = "txtCustomRemarks"
        Me.txtCustomRemarks.Size = New System.Drawing.Size(19, 20)
        Me.txtCustomRemarks.TabIndex = 6
        '
        'lblRemarksVal
        '
        Me.lblRemarksVal.AutoSize = True
        Me.lblRemarksVal.Location = New System.Drawing.Point(157, 98)
        Me.lblRemarksVal.Name = "lblRemarksVal"
        Me.lblRemarksVal.Size = New System.Drawing.Size(0, 13)
        Me.lblRemarksVal.TabIndex = 14
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(73, 101)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(49, 13)
        Me.Label19.TabIndex = 15
        Me.Label19.Text = "Remarks"
        '
        'txtCustomDPIMax
        '
        Me.txtCustomDPIMax.Location = New System.Drawing.Point(265, 150)
        Me.txtCustomDPIMax.Name = "txtCustomDPIMax"
        Me.txtCustomDPIMax.Size = New System.Drawing.Size(54, 20)
        Me.txtCustomDPIMax.TabIndex = 16
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(208, 157)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(27, 13)
        Me.Label20.TabIndex = 17
        Me.Label20.Text = "Max"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(55, 153)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(69, 13)
        Me.Label21.TabIndex = 18
        Me.Label21.Text = "DPI Minimum"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(55, 127)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(74, 13)
        Me.Label22.TabIndex = 19
        Me.Label22.Text = "Tornado Type"
        '
        'lblTypeDesc
        '
        Me.lblTypeDesc.AutoSize = True
        Me.lblTypeDesc.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblTypeDesc.Location = New System.Drawing.Point(191, 127)
        Me.lblTypeDesc.Name = "lblTypeDesc"
        Me.lblTypeDesc.Size = New System.Drawing.Size(96, 13)
        Me.lblTypeDesc.TabIndex = 20
        Me.lblTypeDesc.Text = "Type not Specified"
        '
        'CustomToolStripMenuItem
        '
        Me.CustomToolStripMenuItem.Name = "CustomToolStripMenuItem"
        Me.CustomToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.CustomToolStripMenuItem.Text = "Custom . . ."
        '
        'lstTornadoType
        '
        Me.lstTornadoType.DisplayMember = "All"
        Me.lstTornadoType.FormattingEnabled = True
        Me.lstTornadoType.Items.AddRange(New Object() {"All Tornados", "Tornado (1)", "Waterspout moving ashore (4)", "Tornado moving over large body of water (5)", "Hail greater than 3/4 inch diameter", "Winds greater than 50 kts or damaging wind ()"})
        Me.lstTornadoType.Location = New System.Drawing.Point(6, 256)
        Me.lstTornadoType.Name = "lstTornadoType"
        Me.lstTornadoType.Size = New System.Drawing.Size(193, 82)
        Me.lstTornadoType.TabIndex = 5
        '
        'main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(740, 591)
        Me.Controls.Add(Me.grpCustomQ)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.grpTornadoDesc)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnDisplay)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.MainToolStrip)
        Me.Controls.Add(Me.calTornadoDates)
        Me.Controls.Add(Me.AxMap1)
        Me.Controls.Add(Me.Panel2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "main"
        Me.Text = "Twister History"
        CType(Me.AxMap1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnu_map_right_click.ResumeLayout(False)
        Me.MainToolStrip.ResumeLayout(False)
        Me.MainToolStrip.PerformLayout()
        CType(Me.ctrlStartYear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrlEndYear, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.trkDamage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkTorExag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrlLength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrlWidthThreash, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkCityThreashold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkCountyThreashold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TornadHistory.ResumeLayout(False)
        Me.TornadHistory.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.TrackBar3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.grpTornadoDesc.ResumeLayout(False)
        Me.grpTornadoDesc.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.grpCustomQ.ResumeLayout(False)
        Me.grpCustomQ.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
