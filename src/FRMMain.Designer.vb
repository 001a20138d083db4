Partial Class FRMMain
    Inherits System.Windows.Forms.Form

    ' Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    ' Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    ' Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMMain))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuExportBitmap = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.PageSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.QuitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditHexgridToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShiftMapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ClearMapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HexnumbersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HexGridToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CenterdotsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BorderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintRangesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExtraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowHelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowTheManualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutHexDraw10ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OrderHexDraw10ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MainToolStrip = New System.Windows.Forms.ToolStrip
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.VMiniMap1 = New Editor.vMiniMap
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TrackBarZoom = New System.Windows.Forms.TrackBar
        Me.CMDTrans3 = New System.Windows.Forms.RadioButton
        Me.CMDTrans4 = New System.Windows.Forms.RadioButton
        Me.CMDTrans2 = New System.Windows.Forms.RadioButton
        Me.CMDTrans1 = New System.Windows.Forms.RadioButton
        Me.CMDTrans0 = New System.Windows.Forms.RadioButton
        Me.ToolTab = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.LBLRange = New System.Windows.Forms.Label
        Me.TrackBarTerrainRange = New System.Windows.Forms.TrackBar
        Me.Label4 = New System.Windows.Forms.Label
        Me.VBildCMD_Terrain = New Editor.vBildCMD
        Me.VFarbCMD_Terrain = New Editor.vFarbCMD
        Me.VListViewTerrain = New Editor.vListView
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.LBLRandomHexside = New System.Windows.Forms.Label
        Me.LBLShiftHexside = New System.Windows.Forms.Label
        Me.CHKRandomHexside = New System.Windows.Forms.CheckBox
        Me.CHKShiftHexside = New System.Windows.Forms.CheckBox
        Me.TrackBarHexside = New System.Windows.Forms.TrackBar
        Me.Label3 = New System.Windows.Forms.Label
        Me.VBreite_Hexseite = New Editor.vBreite
        Me.VBildCMD_Hexside = New Editor.vBildCMD
        Me.VFarbCMD_Hexside = New Editor.vFarbCMD
        Me.VListViewHexside = New Editor.vListView
        Me.TrackBarShift = New System.Windows.Forms.TrackBar
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.LBLRandomStreet = New System.Windows.Forms.Label
        Me.TabStreet = New System.Windows.Forms.TabControl
        Me.TabPage12 = New System.Windows.Forms.TabPage
        Me.VListViewStreet = New Editor.vListView
        Me.TabPage13 = New System.Windows.Forms.TabPage
        Me.VListViewStreet2 = New Editor.vListView
        Me.TrackBarStreet = New System.Windows.Forms.TrackBar
        Me.CHKRandomStreet = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.VBildCMD_Street2 = New Editor.vBildCMD
        Me.VBreite_Street2 = New Editor.vBreite
        Me.VFarbCMD_Street2 = New Editor.vFarbCMD
        Me.VBildCMD_Street = New Editor.vBildCMD
        Me.VBreite_Street = New Editor.vBreite
        Me.VFarbCMD_Street = New Editor.vFarbCMD
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.CHK60degree = New System.Windows.Forms.CheckBox
        Me.CHKoneDegree = New System.Windows.Forms.CheckBox
        Me.CHKRandomRotation = New System.Windows.Forms.CheckBox
        Me.CMDEditTextureBitmap = New System.Windows.Forms.Button
        Me.CMDEditOverLayBitMap = New System.Windows.Forms.Button
        Me.CHKSelectHex = New System.Windows.Forms.CheckBox
        Me.PicLayerTab = New System.Windows.Forms.TabControl
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.Label7 = New System.Windows.Forms.Label
        Me.VListViewOverlay = New Editor.vListView
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.Label8 = New System.Windows.Forms.Label
        Me.VListViewUnderlay = New Editor.vListView
        Me.TabPage10 = New System.Windows.Forms.TabPage
        Me.Label9 = New System.Windows.Forms.Label
        Me.VListViewTopLayer = New Editor.vListView
        Me.VWinkel_OVERLAY = New Editor.vWinkel
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.TabText = New System.Windows.Forms.TabControl
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.CMDText = New System.Windows.Forms.Button
        Me.VListViewText = New Editor.vListView
        Me.TabPage11 = New System.Windows.Forms.TabPage
        Me.CMDTopText = New System.Windows.Forms.Button
        Me.VListViewTopText = New Editor.vListView
        Me.CHK60degreeText = New System.Windows.Forms.CheckBox
        Me.CHKoneDegreeText = New System.Windows.Forms.CheckBox
        Me.CHKRandomRotationText = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.VFontCMDText = New Editor.vFont
        Me.VFarbCMD_Text = New Editor.vFarbCMD
        Me.VWinkel_TXT = New Editor.vWinkel
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.CHK60degreeBackground = New System.Windows.Forms.CheckBox
        Me.CHKoneDegreeBackground = New System.Windows.Forms.CheckBox
        Me.CHKRandomRotationBackground = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.VPercent_Back = New Editor.vPercent
        Me.VWinkel_Back = New Editor.vWinkel
        Me.VListViewBackGround = New Editor.vListView
        Me.TXTHelp = New System.Windows.Forms.TextBox
        Me.VMap1 = New Editor.vMap
        Me.MenuStrip1.SuspendLayout()
        Me.MainToolStrip.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.TrackBarZoom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolTab.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.TrackBarTerrainRange, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.TrackBarHexside, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarShift, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.TabStreet.SuspendLayout()
        Me.TabPage12.SuspendLayout()
        Me.TabPage13.SuspendLayout()
        CType(Me.TrackBarStreet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.PicLayerTab.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabText.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "16 Hex1.ico")
        Me.ImageList1.Images.SetKeyName(1, "16 Hexside.ico")
        Me.ImageList1.Images.SetKeyName(2, "16Road.ico")
        Me.ImageList1.Images.SetKeyName(3, "16 Layer.ico")
        Me.ImageList1.Images.SetKeyName(4, "16 Overlay.ico")
        Me.ImageList1.Images.SetKeyName(5, "16 TopLayer.ico")
        Me.ImageList1.Images.SetKeyName(6, "16 Underlay.ico")
        Me.ImageList1.Images.SetKeyName(7, "16 Background.ico")
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.ViewToolStripMenuItem, Me.ExtraToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1016, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.OpenToolStripMenuItem, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.ToolStripSeparator2, Me.ToolStripMenuExportBitmap, Me.ToolStripSeparator1, Me.PageSetupToolStripMenuItem, Me.PrintPreviewToolStripMenuItem, Me.PrintToolStripMenuItem, Me.ToolStripSeparator3, Me.QuitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.NewToolStripMenuItem.Text = "New"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.OpenToolStripMenuItem.Text = "Open..."
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save as..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(159, 6)
        '
        'ToolStripMenuExportBitmap
        '
        Me.ToolStripMenuExportBitmap.Name = "ToolStripMenuExportBitmap"
        Me.ToolStripMenuExportBitmap.Size = New System.Drawing.Size(162, 22)
        Me.ToolStripMenuExportBitmap.Text = "Export Image..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(159, 6)
        '
        'PageSetupToolStripMenuItem
        '
        Me.PageSetupToolStripMenuItem.Name = "PageSetupToolStripMenuItem"
        Me.PageSetupToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.PageSetupToolStripMenuItem.Text = "Page Setup..."
        '
        'PrintPreviewToolStripMenuItem
        '
        Me.PrintPreviewToolStripMenuItem.Name = "PrintPreviewToolStripMenuItem"
        Me.PrintPreviewToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.PrintPreviewToolStripMenuItem.Text = "Print Preview..."
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.PrintToolStripMenuItem.Text = "Print..."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(159, 6)
        '
        'QuitToolStripMenuItem
        '
        Me.QuitToolStripMenuItem.Name = "QuitToolStripMenuItem"
        Me.QuitToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.QuitToolStripMenuItem.Text = "Exit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditHexgridToolStripMenuItem, Me.SizeToolStripMenuItem, Me.ShiftMapToolStripMenuItem, Me.ClearMapToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'EditHexgridToolStripMenuItem
        '
        Me.EditHexgridToolStripMenuItem.Name = "EditHexgridToolStripMenuItem"
        Me.EditHexgridToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.EditHexgridToolStripMenuItem.Text = "Edit Hexgrid..."
        '
        'SizeToolStripMenuItem
        '
        Me.SizeToolStripMenuItem.Name = "SizeToolStripMenuItem"
        Me.SizeToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.SizeToolStripMenuItem.Text = "Size Map..."
        '
        'ShiftMapToolStripMenuItem
        '
        Me.ShiftMapToolStripMenuItem.Name = "ShiftMapToolStripMenuItem"
        Me.ShiftMapToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.ShiftMapToolStripMenuItem.Text = "Shift Map..."
        '
        'ClearMapToolStripMenuItem
        '
        Me.ClearMapToolStripMenuItem.Name = "ClearMapToolStripMenuItem"
        Me.ClearMapToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.ClearMapToolStripMenuItem.Text = "Clear Map..."
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HexnumbersToolStripMenuItem, Me.HexGridToolStripMenuItem, Me.CenterdotsToolStripMenuItem, Me.BorderToolStripMenuItem, Me.PrintRangesToolStripMenuItem})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(41, 20)
        Me.ViewToolStripMenuItem.Text = "View"
        '
        'HexnumbersToolStripMenuItem
        '
        Me.HexnumbersToolStripMenuItem.Checked = True
        Me.HexnumbersToolStripMenuItem.CheckOnClick = True
        Me.HexnumbersToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.HexnumbersToolStripMenuItem.Name = "HexnumbersToolStripMenuItem"
        Me.HexnumbersToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.HexnumbersToolStripMenuItem.Text = "Hexnumbers"
        '
        'HexGridToolStripMenuItem
        '
        Me.HexGridToolStripMenuItem.Checked = True
        Me.HexGridToolStripMenuItem.CheckOnClick = True
        Me.HexGridToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.HexGridToolStripMenuItem.Name = "HexGridToolStripMenuItem"
        Me.HexGridToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.HexGridToolStripMenuItem.Text = "Hexgrid"
        '
        'CenterdotsToolStripMenuItem
        '
        Me.CenterdotsToolStripMenuItem.Checked = True
        Me.CenterdotsToolStripMenuItem.CheckOnClick = True
        Me.CenterdotsToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CenterdotsToolStripMenuItem.Name = "CenterdotsToolStripMenuItem"
        Me.CenterdotsToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.CenterdotsToolStripMenuItem.Text = "Centerdots"
        '
        'BorderToolStripMenuItem
        '
        Me.BorderToolStripMenuItem.Checked = True
        Me.BorderToolStripMenuItem.CheckOnClick = True
        Me.BorderToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.BorderToolStripMenuItem.Name = "BorderToolStripMenuItem"
        Me.BorderToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.BorderToolStripMenuItem.Text = "Border"
        '
        'PrintRangesToolStripMenuItem
        '
        Me.PrintRangesToolStripMenuItem.CheckOnClick = True
        Me.PrintRangesToolStripMenuItem.Name = "PrintRangesToolStripMenuItem"
        Me.PrintRangesToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.PrintRangesToolStripMenuItem.Text = "Print Ranges"
        '
        'ExtraToolStripMenuItem
        '
        Me.ExtraToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowHelpToolStripMenuItem, Me.ShowTheManualToolStripMenuItem, Me.AboutHexDraw10ToolStripMenuItem, Me.OrderHexDraw10ToolStripMenuItem})
        Me.ExtraToolStripMenuItem.Name = "ExtraToolStripMenuItem"
        Me.ExtraToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.ExtraToolStripMenuItem.Text = "Help"
        '
        'ShowHelpToolStripMenuItem
        '
        Me.ShowHelpToolStripMenuItem.Name = "ShowHelpToolStripMenuItem"
        Me.ShowHelpToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ShowHelpToolStripMenuItem.Text = "Show Help"
        '
        'ShowTheManualToolStripMenuItem
        '
        Me.ShowTheManualToolStripMenuItem.Name = "ShowTheManualToolStripMenuItem"
        Me.ShowTheManualToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ShowTheManualToolStripMenuItem.Text = "Show the Manual"
        '
        'AboutHexDraw10ToolStripMenuItem
        '
        Me.AboutHexDraw10ToolStripMenuItem.Name = "AboutHexDraw10ToolStripMenuItem"
        Me.AboutHexDraw10ToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.AboutHexDraw10ToolStripMenuItem.Text = "About HexDraw 1.1"
        '
        'OrderHexDraw10ToolStripMenuItem
        '
        Me.OrderHexDraw10ToolStripMenuItem.Name = "OrderHexDraw10ToolStripMenuItem"
        Me.OrderHexDraw10ToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.OrderHexDraw10ToolStripMenuItem.Text = "Order now!"
        '
        'MainToolStrip
        '
        Me.MainToolStrip.AllowMerge = False
        Me.MainToolStrip.AutoSize = False
        Me.MainToolStrip.CanOverflow = False
        Me.MainToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.MainToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.MainToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.OpenToolStripButton, Me.SaveToolStripButton, Me.PrintToolStripButton, Me.HelpToolStripButton})
        Me.MainToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.MainToolStrip.Location = New System.Drawing.Point(0, 21)
        Me.MainToolStrip.Name = "MainToolStrip"
        Me.MainToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MainToolStrip.Size = New System.Drawing.Size(259, 22)
        Me.MainToolStrip.TabIndex = 14
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NewToolStripButton.Image = CType(resources.GetObject("NewToolStripButton.Image"), System.Drawing.Image)
        Me.NewToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Size = New System.Drawing.Size(23, 20)
        Me.NewToolStripButton.Text = "&New"
        '
        'OpenToolStripButton
        '
        Me.OpenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenToolStripButton.Image = CType(resources.GetObject("OpenToolStripButton.Image"), System.Drawing.Image)
        Me.OpenToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        Me.OpenToolStripButton.Size = New System.Drawing.Size(23, 20)
        Me.OpenToolStripButton.Text = "&Open"
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveToolStripButton.Image = CType(resources.GetObject("SaveToolStripButton.Image"), System.Drawing.Image)
        Me.SaveToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Size = New System.Drawing.Size(23, 20)
        Me.SaveToolStripButton.Text = "&Save"
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintToolStripButton.Image = CType(resources.GetObject("PrintToolStripButton.Image"), System.Drawing.Image)
        Me.PrintToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Size = New System.Drawing.Size(23, 20)
        Me.PrintToolStripButton.Text = "&Print"
        '
        'HelpToolStripButton
        '
        Me.HelpToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HelpToolStripButton.Image = CType(resources.GetObject("HelpToolStripButton.Image"), System.Drawing.Image)
        Me.HelpToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HelpToolStripButton.Name = "HelpToolStripButton"
        Me.HelpToolStripButton.Size = New System.Drawing.Size(23, 20)
        Me.HelpToolStripButton.Text = "He&lp"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 41)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.VMiniMap1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ToolTab)
        Me.SplitContainer1.Panel1MinSize = 460
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TXTHelp)
        Me.SplitContainer1.Panel2MinSize = 100
        Me.SplitContainer1.Size = New System.Drawing.Size(259, 727)
        Me.SplitContainer1.SplitterDistance = 562
        Me.SplitContainer1.TabIndex = 16
        Me.SplitContainer1.TabStop = False
        '
        'VMiniMap1
        '
        Me.VMiniMap1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.VMiniMap1.Location = New System.Drawing.Point(-1, 399)
        Me.VMiniMap1.Name = "VMiniMap1"
        Me.VMiniMap1.Size = New System.Drawing.Size(257, 161)
        Me.VMiniMap1.TabIndex = 14
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.TrackBarZoom)
        Me.GroupBox1.Controls.Add(Me.CMDTrans3)
        Me.GroupBox1.Controls.Add(Me.CMDTrans4)
        Me.GroupBox1.Controls.Add(Me.CMDTrans2)
        Me.GroupBox1.Controls.Add(Me.CMDTrans1)
        Me.GroupBox1.Controls.Add(Me.CMDTrans0)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 300)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(255, 95)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Transparency and Zoom"
        '
        'TrackBarZoom
        '
        Me.TrackBarZoom.LargeChange = 20
        Me.TrackBarZoom.Location = New System.Drawing.Point(7, 47)
        Me.TrackBarZoom.Maximum = 280
        Me.TrackBarZoom.Name = "TrackBarZoom"
        Me.TrackBarZoom.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TrackBarZoom.Size = New System.Drawing.Size(243, 42)
        Me.TrackBarZoom.TabIndex = 5
        Me.TrackBarZoom.TickFrequency = 70
        Me.TrackBarZoom.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.TrackBarZoom.Value = 70
        '
        'CMDTrans3
        '
        Me.CMDTrans3.Appearance = System.Windows.Forms.Appearance.Button
        Me.CMDTrans3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CMDTrans3.FlatAppearance.BorderSize = 0
        Me.CMDTrans3.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CMDTrans3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CMDTrans3.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CMDTrans3.Location = New System.Drawing.Point(150, 19)
        Me.CMDTrans3.Name = "CMDTrans3"
        Me.CMDTrans3.Size = New System.Drawing.Size(41, 24)
        Me.CMDTrans3.TabIndex = 4
        Me.CMDTrans3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CMDTrans3.UseVisualStyleBackColor = False
        '
        'CMDTrans4
        '
        Me.CMDTrans4.Appearance = System.Windows.Forms.Appearance.Button
        Me.CMDTrans4.BackColor = System.Drawing.Color.White
        Me.CMDTrans4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CMDTrans4.FlatAppearance.BorderSize = 0
        Me.CMDTrans4.FlatAppearance.CheckedBackColor = System.Drawing.Color.White
        Me.CMDTrans4.ForeColor = System.Drawing.Color.White
        Me.CMDTrans4.Location = New System.Drawing.Point(195, 19)
        Me.CMDTrans4.Name = "CMDTrans4"
        Me.CMDTrans4.Size = New System.Drawing.Size(41, 24)
        Me.CMDTrans4.TabIndex = 3
        Me.CMDTrans4.UseVisualStyleBackColor = False
        '
        'CMDTrans2
        '
        Me.CMDTrans2.Appearance = System.Windows.Forms.Appearance.Button
        Me.CMDTrans2.BackColor = System.Drawing.Color.PaleGreen
        Me.CMDTrans2.FlatAppearance.BorderSize = 0
        Me.CMDTrans2.FlatAppearance.CheckedBackColor = System.Drawing.Color.PaleGreen
        Me.CMDTrans2.ForeColor = System.Drawing.Color.PaleGreen
        Me.CMDTrans2.Location = New System.Drawing.Point(105, 19)
        Me.CMDTrans2.Name = "CMDTrans2"
        Me.CMDTrans2.Size = New System.Drawing.Size(41, 24)
        Me.CMDTrans2.TabIndex = 2
        Me.CMDTrans2.UseVisualStyleBackColor = False
        '
        'CMDTrans1
        '
        Me.CMDTrans1.Appearance = System.Windows.Forms.Appearance.Button
        Me.CMDTrans1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMDTrans1.FlatAppearance.BorderSize = 0
        Me.CMDTrans1.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMDTrans1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMDTrans1.Location = New System.Drawing.Point(60, 19)
        Me.CMDTrans1.Name = "CMDTrans1"
        Me.CMDTrans1.Size = New System.Drawing.Size(41, 24)
        Me.CMDTrans1.TabIndex = 1
        Me.CMDTrans1.UseVisualStyleBackColor = False
        '
        'CMDTrans0
        '
        Me.CMDTrans0.Appearance = System.Windows.Forms.Appearance.Button
        Me.CMDTrans0.BackColor = System.Drawing.Color.Green
        Me.CMDTrans0.Checked = True
        Me.CMDTrans0.FlatAppearance.BorderSize = 0
        Me.CMDTrans0.FlatAppearance.CheckedBackColor = System.Drawing.Color.Green
        Me.CMDTrans0.ForeColor = System.Drawing.Color.Green
        Me.CMDTrans0.Location = New System.Drawing.Point(15, 19)
        Me.CMDTrans0.Name = "CMDTrans0"
        Me.CMDTrans0.Size = New System.Drawing.Size(41, 24)
        Me.CMDTrans0.TabIndex = 0
        Me.CMDTrans0.TabStop = True
        Me.CMDTrans0.UseVisualStyleBackColor = False
        '
        'ToolTab
        '
        Me.ToolTab.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ToolTab.Controls.Add(Me.TabPage1)
        Me.ToolTab.Controls.Add(Me.TabPage2)
        Me.ToolTab.Controls.Add(Me.TabPage3)
        Me.ToolTab.Controls.Add(Me.TabPage4)
        Me.ToolTab.Controls.Add(Me.TabPage5)
        Me.ToolTab.Controls.Add(Me.TabPage6)
        Me.ToolTab.ImageList = Me.ImageList1
        Me.ToolTab.ItemSize = New System.Drawing.Size(48, 22)
        Me.ToolTab.Location = New System.Drawing.Point(3, 3)
        Me.ToolTab.Margin = New System.Windows.Forms.Padding(1, 3, 3, 3)
        Me.ToolTab.Name = "ToolTab"
        Me.ToolTab.Padding = New System.Drawing.Point(0, 0)
        Me.ToolTab.SelectedIndex = 0
        Me.ToolTab.ShowToolTips = True
        Me.ToolTab.Size = New System.Drawing.Size(255, 295)
        Me.ToolTab.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.LBLRange)
        Me.TabPage1.Controls.Add(Me.TrackBarTerrainRange)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.VBildCMD_Terrain)
        Me.TabPage1.Controls.Add(Me.VFarbCMD_Terrain)
        Me.TabPage1.Controls.Add(Me.VListViewTerrain)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(247, 265)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Tag = "Hex"
        Me.TabPage1.ToolTipText = "Terrain"
        '
        'LBLRange
        '
        Me.LBLRange.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LBLRange.AutoSize = True
        Me.LBLRange.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBLRange.Location = New System.Drawing.Point(177, 243)
        Me.LBLRange.Name = "LBLRange"
        Me.LBLRange.Size = New System.Drawing.Size(57, 13)
        Me.LBLRange.TabIndex = 16
        Me.LBLRange.Text = "Radius 0"
        '
        'TrackBarTerrainRange
        '
        Me.TrackBarTerrainRange.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TrackBarTerrainRange.LargeChange = 1
        Me.TrackBarTerrainRange.Location = New System.Drawing.Point(-3, 233)
        Me.TrackBarTerrainRange.Maximum = 21
        Me.TrackBarTerrainRange.Minimum = 1
        Me.TrackBarTerrainRange.Name = "TrackBarTerrainRange"
        Me.TrackBarTerrainRange.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TrackBarTerrainRange.Size = New System.Drawing.Size(181, 42)
        Me.TrackBarTerrainRange.TabIndex = 15
        Me.TrackBarTerrainRange.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.TrackBarTerrainRange.Value = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(2, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Terrain"
        '
        'VBildCMD_Terrain
        '
        Me.VBildCMD_Terrain.Location = New System.Drawing.Point(207, 6)
        Me.VBildCMD_Terrain.Margin = New System.Windows.Forms.Padding(0)
        Me.VBildCMD_Terrain.Name = "VBildCMD_Terrain"
        Me.VBildCMD_Terrain.Size = New System.Drawing.Size(34, 25)
        Me.VBildCMD_Terrain.TabIndex = 2
        '
        'VFarbCMD_Terrain
        '
        Me.VFarbCMD_Terrain.Location = New System.Drawing.Point(173, 6)
        Me.VFarbCMD_Terrain.Margin = New System.Windows.Forms.Padding(0)
        Me.VFarbCMD_Terrain.Name = "VFarbCMD_Terrain"
        Me.VFarbCMD_Terrain.Size = New System.Drawing.Size(34, 25)
        Me.VFarbCMD_Terrain.TabIndex = 1
        '
        'VListViewTerrain
        '
        Me.VListViewTerrain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.VListViewTerrain.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.VListViewTerrain.Location = New System.Drawing.Point(3, 34)
        Me.VListViewTerrain.Margin = New System.Windows.Forms.Padding(0)
        Me.VListViewTerrain.Name = "VListViewTerrain"
        Me.VListViewTerrain.Size = New System.Drawing.Size(247, 199)
        Me.VListViewTerrain.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.LBLRandomHexside)
        Me.TabPage2.Controls.Add(Me.LBLShiftHexside)
        Me.TabPage2.Controls.Add(Me.CHKRandomHexside)
        Me.TabPage2.Controls.Add(Me.CHKShiftHexside)
        Me.TabPage2.Controls.Add(Me.TrackBarHexside)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.VBreite_Hexseite)
        Me.TabPage2.Controls.Add(Me.VBildCMD_Hexside)
        Me.TabPage2.Controls.Add(Me.VFarbCMD_Hexside)
        Me.TabPage2.Controls.Add(Me.VListViewHexside)
        Me.TabPage2.Controls.Add(Me.TrackBarShift)
        Me.TabPage2.ImageIndex = 1
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(247, 265)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Tag = "Hexside"
        Me.TabPage2.ToolTipText = "Hexsides"
        '
        'LBLRandomHexside
        '
        Me.LBLRandomHexside.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LBLRandomHexside.AutoSize = True
        Me.LBLRandomHexside.Location = New System.Drawing.Point(158, 242)
        Me.LBLRandomHexside.Name = "LBLRandomHexside"
        Me.LBLRandomHexside.Size = New System.Drawing.Size(27, 13)
        Me.LBLRandomHexside.TabIndex = 18
        Me.LBLRandomHexside.Text = "60%"
        '
        'LBLShiftHexside
        '
        Me.LBLShiftHexside.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LBLShiftHexside.AutoSize = True
        Me.LBLShiftHexside.Location = New System.Drawing.Point(158, 212)
        Me.LBLShiftHexside.Name = "LBLShiftHexside"
        Me.LBLShiftHexside.Size = New System.Drawing.Size(27, 13)
        Me.LBLShiftHexside.TabIndex = 17
        Me.LBLShiftHexside.Text = "60%"
        '
        'CHKRandomHexside
        '
        Me.CHKRandomHexside.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CHKRandomHexside.Appearance = System.Windows.Forms.Appearance.Button
        Me.CHKRandomHexside.AutoSize = True
        Me.CHKRandomHexside.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CHKRandomHexside.Location = New System.Drawing.Point(187, 236)
        Me.CHKRandomHexside.Name = "CHKRandomHexside"
        Me.CHKRandomHexside.Size = New System.Drawing.Size(57, 23)
        Me.CHKRandomHexside.TabIndex = 13
        Me.CHKRandomHexside.Text = "Random"
        Me.CHKRandomHexside.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CHKRandomHexside.UseVisualStyleBackColor = False
        '
        'CHKShiftHexside
        '
        Me.CHKShiftHexside.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CHKShiftHexside.Appearance = System.Windows.Forms.Appearance.Button
        Me.CHKShiftHexside.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CHKShiftHexside.Location = New System.Drawing.Point(187, 207)
        Me.CHKShiftHexside.Name = "CHKShiftHexside"
        Me.CHKShiftHexside.Size = New System.Drawing.Size(56, 23)
        Me.CHKShiftHexside.TabIndex = 15
        Me.CHKShiftHexside.Text = "   Shift   "
        Me.CHKShiftHexside.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CHKShiftHexside.UseVisualStyleBackColor = False
        '
        'TrackBarHexside
        '
        Me.TrackBarHexside.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TrackBarHexside.LargeChange = 10
        Me.TrackBarHexside.Location = New System.Drawing.Point(-1, 232)
        Me.TrackBarHexside.Maximum = 100
        Me.TrackBarHexside.Minimum = 1
        Me.TrackBarHexside.Name = "TrackBarHexside"
        Me.TrackBarHexside.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TrackBarHexside.Size = New System.Drawing.Size(163, 42)
        Me.TrackBarHexside.TabIndex = 14
        Me.TrackBarHexside.TickFrequency = 10
        Me.TrackBarHexside.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.TrackBarHexside.Value = 60
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(2, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Hexside"
        '
        'VBreite_Hexseite
        '
        Me.VBreite_Hexseite.Breite = CType(3, Single)
        Me.VBreite_Hexseite.Location = New System.Drawing.Point(178, 6)
        Me.VBreite_Hexseite.Name = "VBreite_Hexseite"
        Me.VBreite_Hexseite.Size = New System.Drawing.Size(63, 25)
        Me.VBreite_Hexseite.TabIndex = 6
        '
        'VBildCMD_Hexside
        '
        Me.VBildCMD_Hexside.Location = New System.Drawing.Point(145, 6)
        Me.VBildCMD_Hexside.Margin = New System.Windows.Forms.Padding(0)
        Me.VBildCMD_Hexside.Name = "VBildCMD_Hexside"
        Me.VBildCMD_Hexside.Size = New System.Drawing.Size(34, 25)
        Me.VBildCMD_Hexside.TabIndex = 3
        '
        'VFarbCMD_Hexside
        '
        Me.VFarbCMD_Hexside.Location = New System.Drawing.Point(111, 6)
        Me.VFarbCMD_Hexside.Margin = New System.Windows.Forms.Padding(0)
        Me.VFarbCMD_Hexside.Name = "VFarbCMD_Hexside"
        Me.VFarbCMD_Hexside.Size = New System.Drawing.Size(34, 25)
        Me.VFarbCMD_Hexside.TabIndex = 2
        '
        'VListViewHexside
        '
        Me.VListViewHexside.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.VListViewHexside.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.VListViewHexside.Location = New System.Drawing.Point(3, 34)
        Me.VListViewHexside.Margin = New System.Windows.Forms.Padding(0)
        Me.VListViewHexside.Name = "VListViewHexside"
        Me.VListViewHexside.Size = New System.Drawing.Size(245, 165)
        Me.VListViewHexside.TabIndex = 1
        '
        'TrackBarShift
        '
        Me.TrackBarShift.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TrackBarShift.LargeChange = 10
        Me.TrackBarShift.Location = New System.Drawing.Point(0, 200)
        Me.TrackBarShift.Maximum = 100
        Me.TrackBarShift.Minimum = 1
        Me.TrackBarShift.Name = "TrackBarShift"
        Me.TrackBarShift.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TrackBarShift.Size = New System.Drawing.Size(163, 42)
        Me.TrackBarShift.TabIndex = 16
        Me.TrackBarShift.TickFrequency = 10
        Me.TrackBarShift.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.TrackBarShift.Value = 60
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.LBLRandomStreet)
        Me.TabPage3.Controls.Add(Me.TabStreet)
        Me.TabPage3.Controls.Add(Me.TrackBarStreet)
        Me.TabPage3.Controls.Add(Me.CHKRandomStreet)
        Me.TabPage3.Controls.Add(Me.Label2)
        Me.TabPage3.Controls.Add(Me.Label1)
        Me.TabPage3.Controls.Add(Me.VBildCMD_Street2)
        Me.TabPage3.Controls.Add(Me.VBreite_Street2)
        Me.TabPage3.Controls.Add(Me.VFarbCMD_Street2)
        Me.TabPage3.Controls.Add(Me.VBildCMD_Street)
        Me.TabPage3.Controls.Add(Me.VBreite_Street)
        Me.TabPage3.Controls.Add(Me.VFarbCMD_Street)
        Me.TabPage3.ImageIndex = 2
        Me.TabPage3.Location = New System.Drawing.Point(4, 26)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(247, 265)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Tag = "Street"
        Me.TabPage3.ToolTipText = "Roads"
        '
        'LBLRandomStreet
        '
        Me.LBLRandomStreet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LBLRandomStreet.AutoSize = True
        Me.LBLRandomStreet.Location = New System.Drawing.Point(156, 242)
        Me.LBLRandomStreet.Name = "LBLRandomStreet"
        Me.LBLRandomStreet.Size = New System.Drawing.Size(27, 13)
        Me.LBLRandomStreet.TabIndex = 17
        Me.LBLRandomStreet.Text = "60%"
        '
        'TabStreet
        '
        Me.TabStreet.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TabStreet.Controls.Add(Me.TabPage12)
        Me.TabStreet.Controls.Add(Me.TabPage13)
        Me.TabStreet.Location = New System.Drawing.Point(0, 64)
        Me.TabStreet.Name = "TabStreet"
        Me.TabStreet.SelectedIndex = 0
        Me.TabStreet.Size = New System.Drawing.Size(246, 166)
        Me.TabStreet.TabIndex = 16
        '
        'TabPage12
        '
        Me.TabPage12.Controls.Add(Me.VListViewStreet)
        Me.TabPage12.Location = New System.Drawing.Point(4, 22)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage12.Size = New System.Drawing.Size(238, 140)
        Me.TabPage12.TabIndex = 0
        Me.TabPage12.Tag = "Primary"
        Me.TabPage12.Text = "Primary"
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'VListViewStreet
        '
        Me.VListViewStreet.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.VListViewStreet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VListViewStreet.Location = New System.Drawing.Point(3, 3)
        Me.VListViewStreet.Margin = New System.Windows.Forms.Padding(0)
        Me.VListViewStreet.Name = "VListViewStreet"
        Me.VListViewStreet.Size = New System.Drawing.Size(232, 134)
        Me.VListViewStreet.TabIndex = 2
        '
        'TabPage13
        '
        Me.TabPage13.Controls.Add(Me.VListViewStreet2)
        Me.TabPage13.Location = New System.Drawing.Point(4, 22)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage13.Size = New System.Drawing.Size(238, 140)
        Me.TabPage13.TabIndex = 1
        Me.TabPage13.Tag = "Secondary"
        Me.TabPage13.Text = "Secondary"
        Me.TabPage13.UseVisualStyleBackColor = True
        '
        'VListViewStreet2
        '
        Me.VListViewStreet2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.VListViewStreet2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VListViewStreet2.Location = New System.Drawing.Point(3, 3)
        Me.VListViewStreet2.Margin = New System.Windows.Forms.Padding(0)
        Me.VListViewStreet2.Name = "VListViewStreet2"
        Me.VListViewStreet2.Size = New System.Drawing.Size(232, 134)
        Me.VListViewStreet2.TabIndex = 3
        '
        'TrackBarStreet
        '
        Me.TrackBarStreet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TrackBarStreet.LargeChange = 10
        Me.TrackBarStreet.Location = New System.Drawing.Point(-1, 232)
        Me.TrackBarStreet.Maximum = 100
        Me.TrackBarStreet.Minimum = 1
        Me.TrackBarStreet.Name = "TrackBarStreet"
        Me.TrackBarStreet.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TrackBarStreet.Size = New System.Drawing.Size(159, 42)
        Me.TrackBarStreet.TabIndex = 15
        Me.TrackBarStreet.TickFrequency = 10
        Me.TrackBarStreet.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.TrackBarStreet.Value = 60
        '
        'CHKRandomStreet
        '
        Me.CHKRandomStreet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CHKRandomStreet.Appearance = System.Windows.Forms.Appearance.Button
        Me.CHKRandomStreet.AutoSize = True
        Me.CHKRandomStreet.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CHKRandomStreet.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CHKRandomStreet.Location = New System.Drawing.Point(184, 236)
        Me.CHKRandomStreet.Name = "CHKRandomStreet"
        Me.CHKRandomStreet.Size = New System.Drawing.Size(57, 23)
        Me.CHKRandomStreet.TabIndex = 12
        Me.CHKRandomStreet.Text = "Random"
        Me.CHKRandomStreet.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CHKRandomStreet.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(70, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Road"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(29, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Road Border"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'VBildCMD_Street2
        '
        Me.VBildCMD_Street2.Location = New System.Drawing.Point(145, 6)
        Me.VBildCMD_Street2.Margin = New System.Windows.Forms.Padding(0)
        Me.VBildCMD_Street2.Name = "VBildCMD_Street2"
        Me.VBildCMD_Street2.Size = New System.Drawing.Size(34, 25)
        Me.VBildCMD_Street2.TabIndex = 9
        '
        'VBreite_Street2
        '
        Me.VBreite_Street2.Breite = CType(3, Single)
        Me.VBreite_Street2.Location = New System.Drawing.Point(178, 6)
        Me.VBreite_Street2.Name = "VBreite_Street2"
        Me.VBreite_Street2.Size = New System.Drawing.Size(63, 25)
        Me.VBreite_Street2.TabIndex = 8
        '
        'VFarbCMD_Street2
        '
        Me.VFarbCMD_Street2.Location = New System.Drawing.Point(111, 6)
        Me.VFarbCMD_Street2.Margin = New System.Windows.Forms.Padding(0)
        Me.VFarbCMD_Street2.Name = "VFarbCMD_Street2"
        Me.VFarbCMD_Street2.Size = New System.Drawing.Size(34, 25)
        Me.VFarbCMD_Street2.TabIndex = 7
        '
        'VBildCMD_Street
        '
        Me.VBildCMD_Street.Location = New System.Drawing.Point(145, 36)
        Me.VBildCMD_Street.Margin = New System.Windows.Forms.Padding(0)
        Me.VBildCMD_Street.Name = "VBildCMD_Street"
        Me.VBildCMD_Street.Size = New System.Drawing.Size(34, 25)
        Me.VBildCMD_Street.TabIndex = 6
        '
        'VBreite_Street
        '
        Me.VBreite_Street.Breite = CType(3, Single)
        Me.VBreite_Street.Location = New System.Drawing.Point(178, 36)
        Me.VBreite_Street.Name = "VBreite_Street"
        Me.VBreite_Street.Size = New System.Drawing.Size(63, 25)
        Me.VBreite_Street.TabIndex = 5
        '
        'VFarbCMD_Street
        '
        Me.VFarbCMD_Street.Location = New System.Drawing.Point(111, 36)
        Me.VFarbCMD_Street.Margin = New System.Windows.Forms.Padding(0)
        Me.VFarbCMD_Street.Name = "VFarbCMD_Street"
        Me.VFarbCMD_Street.Size = New System.Drawing.Size(34, 25)
        Me.VFarbCMD_Street.TabIndex = 4
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage4.Controls.Add(Me.CHK60degree)
        Me.TabPage4.Controls.Add(Me.CHKoneDegree)
        Me.TabPage4.Controls.Add(Me.CHKRandomRotation)
        Me.TabPage4.Controls.Add(Me.CMDEditTextureBitmap)
        Me.TabPage4.Controls.Add(Me.CMDEditOverLayBitMap)
        Me.TabPage4.Controls.Add(Me.CHKSelectHex)
        Me.TabPage4.Controls.Add(Me.PicLayerTab)
        Me.TabPage4.Controls.Add(Me.VWinkel_OVERLAY)
        Me.TabPage4.ImageIndex = 3
        Me.TabPage4.Location = New System.Drawing.Point(4, 26)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(247, 265)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Tag = "Overlay"
        Me.TabPage4.ToolTipText = "Overlays"
        '
        'CHK60degree
        '
        Me.CHK60degree.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CHK60degree.Appearance = System.Windows.Forms.Appearance.Button
        Me.CHK60degree.AutoSize = True
        Me.CHK60degree.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CHK60degree.Location = New System.Drawing.Point(69, 236)
        Me.CHK60degree.Name = "CHK60degree"
        Me.CHK60degree.Size = New System.Drawing.Size(70, 23)
        Me.CHK60degree.TabIndex = 12
        Me.CHK60degree.Text = "60 degrees"
        Me.CHK60degree.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CHK60degree.UseVisualStyleBackColor = True
        '
        'CHKoneDegree
        '
        Me.CHKoneDegree.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CHKoneDegree.Appearance = System.Windows.Forms.Appearance.Button
        Me.CHKoneDegree.AutoSize = True
        Me.CHKoneDegree.Checked = True
        Me.CHKoneDegree.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKoneDegree.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CHKoneDegree.Location = New System.Drawing.Point(4, 236)
        Me.CHKoneDegree.Name = "CHKoneDegree"
        Me.CHKoneDegree.Size = New System.Drawing.Size(59, 23)
        Me.CHKoneDegree.TabIndex = 11
        Me.CHKoneDegree.Text = "1 degree"
        Me.CHKoneDegree.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CHKoneDegree.UseVisualStyleBackColor = True
        '
        'CHKRandomRotation
        '
        Me.CHKRandomRotation.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CHKRandomRotation.Appearance = System.Windows.Forms.Appearance.Button
        Me.CHKRandomRotation.AutoSize = True
        Me.CHKRandomRotation.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CHKRandomRotation.Location = New System.Drawing.Point(144, 236)
        Me.CHKRandomRotation.Name = "CHKRandomRotation"
        Me.CHKRandomRotation.Size = New System.Drawing.Size(100, 23)
        Me.CHKRandomRotation.TabIndex = 10
        Me.CHKRandomRotation.Text = "Random Rotation"
        Me.CHKRandomRotation.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CHKRandomRotation.UseVisualStyleBackColor = True
        '
        'CMDEditTextureBitmap
        '
        Me.CMDEditTextureBitmap.Location = New System.Drawing.Point(45, 4)
        Me.CMDEditTextureBitmap.Name = "CMDEditTextureBitmap"
        Me.CMDEditTextureBitmap.Size = New System.Drawing.Size(110, 23)
        Me.CMDEditTextureBitmap.TabIndex = 9
        Me.CMDEditTextureBitmap.Text = "Edit selected Hex"
        Me.CMDEditTextureBitmap.UseVisualStyleBackColor = True
        '
        'CMDEditOverLayBitMap
        '
        Me.CMDEditOverLayBitMap.Location = New System.Drawing.Point(170, 59)
        Me.CMDEditOverLayBitMap.Name = "CMDEditOverLayBitMap"
        Me.CMDEditOverLayBitMap.Size = New System.Drawing.Size(70, 23)
        Me.CMDEditOverLayBitMap.TabIndex = 8
        Me.CMDEditOverLayBitMap.Text = "Edit Bitmap"
        Me.CMDEditOverLayBitMap.UseVisualStyleBackColor = True
        '
        'CHKSelectHex
        '
        Me.CHKSelectHex.Appearance = System.Windows.Forms.Appearance.Button
        Me.CHKSelectHex.AutoSize = True
        Me.CHKSelectHex.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CHKSelectHex.Location = New System.Drawing.Point(169, 4)
        Me.CHKSelectHex.Name = "CHKSelectHex"
        Me.CHKSelectHex.Size = New System.Drawing.Size(72, 23)
        Me.CHKSelectHex.TabIndex = 2
        Me.CHKSelectHex.Text = "Select Hex "
        Me.CHKSelectHex.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CHKSelectHex.UseVisualStyleBackColor = True
        '
        'PicLayerTab
        '
        Me.PicLayerTab.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PicLayerTab.Controls.Add(Me.TabPage8)
        Me.PicLayerTab.Controls.Add(Me.TabPage7)
        Me.PicLayerTab.Controls.Add(Me.TabPage10)
        Me.PicLayerTab.ImageList = Me.ImageList1
        Me.PicLayerTab.Location = New System.Drawing.Point(1, 63)
        Me.PicLayerTab.Name = "PicLayerTab"
        Me.PicLayerTab.SelectedIndex = 0
        Me.PicLayerTab.ShowToolTips = True
        Me.PicLayerTab.Size = New System.Drawing.Size(245, 167)
        Me.PicLayerTab.TabIndex = 0
        Me.PicLayerTab.TabStop = False
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.Color.Transparent
        Me.TabPage8.Controls.Add(Me.Label7)
        Me.TabPage8.Controls.Add(Me.VListViewOverlay)
        Me.TabPage8.ImageIndex = 4
        Me.TabPage8.Location = New System.Drawing.Point(4, 23)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(237, 140)
        Me.TabPage8.TabIndex = 1
        Me.TabPage8.Tag = "Overlay"
        Me.TabPage8.ToolTipText = "Overlay"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(2, 3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Overlays"
        '
        'VListViewOverlay
        '
        Me.VListViewOverlay.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VListViewOverlay.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.VListViewOverlay.BackColor = System.Drawing.SystemColors.Control
        Me.VListViewOverlay.Location = New System.Drawing.Point(3, 17)
        Me.VListViewOverlay.Margin = New System.Windows.Forms.Padding(0)
        Me.VListViewOverlay.Name = "VListViewOverlay"
        Me.VListViewOverlay.Size = New System.Drawing.Size(231, 120)
        Me.VListViewOverlay.TabIndex = 2
        Me.VListViewOverlay.TabStop = False
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.Color.Transparent
        Me.TabPage7.Controls.Add(Me.Label8)
        Me.TabPage7.Controls.Add(Me.VListViewUnderlay)
        Me.TabPage7.ImageIndex = 6
        Me.TabPage7.Location = New System.Drawing.Point(4, 23)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(237, 140)
        Me.TabPage7.TabIndex = 0
        Me.TabPage7.Tag = "Underlay"
        Me.TabPage7.ToolTipText = "Underlay"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(2, 3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(63, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Underlays"
        '
        'VListViewUnderlay
        '
        Me.VListViewUnderlay.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VListViewUnderlay.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.VListViewUnderlay.BackColor = System.Drawing.SystemColors.Control
        Me.VListViewUnderlay.Location = New System.Drawing.Point(3, 17)
        Me.VListViewUnderlay.Margin = New System.Windows.Forms.Padding(0)
        Me.VListViewUnderlay.Name = "VListViewUnderlay"
        Me.VListViewUnderlay.Size = New System.Drawing.Size(231, 115)
        Me.VListViewUnderlay.TabIndex = 3
        Me.VListViewUnderlay.TabStop = False
        '
        'TabPage10
        '
        Me.TabPage10.BackColor = System.Drawing.Color.Transparent
        Me.TabPage10.Controls.Add(Me.Label9)
        Me.TabPage10.Controls.Add(Me.VListViewTopLayer)
        Me.TabPage10.ImageIndex = 5
        Me.TabPage10.Location = New System.Drawing.Point(4, 23)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage10.Size = New System.Drawing.Size(237, 140)
        Me.TabPage10.TabIndex = 3
        Me.TabPage10.Tag = "Top-Layer"
        Me.TabPage10.ToolTipText = "Top-Layer"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(2, 3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(70, 13)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Top-Layers"
        '
        'VListViewTopLayer
        '
        Me.VListViewTopLayer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VListViewTopLayer.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.VListViewTopLayer.BackColor = System.Drawing.SystemColors.Control
        Me.VListViewTopLayer.Location = New System.Drawing.Point(3, 17)
        Me.VListViewTopLayer.Margin = New System.Windows.Forms.Padding(0)
        Me.VListViewTopLayer.Name = "VListViewTopLayer"
        Me.VListViewTopLayer.Size = New System.Drawing.Size(231, 115)
        Me.VListViewTopLayer.TabIndex = 4
        '
        'VWinkel_OVERLAY
        '
        Me.VWinkel_OVERLAY.Location = New System.Drawing.Point(77, 28)
        Me.VWinkel_OVERLAY.Name = "VWinkel_OVERLAY"
        Me.VWinkel_OVERLAY.Size = New System.Drawing.Size(167, 30)
        Me.VWinkel_OVERLAY.TabIndex = 7
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage5.Controls.Add(Me.TabText)
        Me.TabPage5.Controls.Add(Me.CHK60degreeText)
        Me.TabPage5.Controls.Add(Me.CHKoneDegreeText)
        Me.TabPage5.Controls.Add(Me.CHKRandomRotationText)
        Me.TabPage5.Controls.Add(Me.Label5)
        Me.TabPage5.Controls.Add(Me.VFontCMDText)
        Me.TabPage5.Controls.Add(Me.VFarbCMD_Text)
        Me.TabPage5.Controls.Add(Me.VWinkel_TXT)
        Me.TabPage5.Location = New System.Drawing.Point(4, 26)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(247, 265)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Tag = "Text"
        Me.TabPage5.Text = "Text"
        Me.TabPage5.ToolTipText = "Text"
        '
        'TabText
        '
        Me.TabText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TabText.Controls.Add(Me.TabPage9)
        Me.TabText.Controls.Add(Me.TabPage11)
        Me.TabText.Location = New System.Drawing.Point(3, 63)
        Me.TabText.Name = "TabText"
        Me.TabText.SelectedIndex = 0
        Me.TabText.Size = New System.Drawing.Size(241, 167)
        Me.TabText.TabIndex = 16
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.CMDText)
        Me.TabPage9.Controls.Add(Me.VListViewText)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(233, 141)
        Me.TabPage9.TabIndex = 0
        Me.TabPage9.Tag = "Text"
        Me.TabPage9.Text = "Text"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'CMDText
        '
        Me.CMDText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMDText.ImageKey = "(none)"
        Me.CMDText.Location = New System.Drawing.Point(146, 8)
        Me.CMDText.Name = "CMDText"
        Me.CMDText.Size = New System.Drawing.Size(82, 23)
        Me.CMDText.TabIndex = 8
        Me.CMDText.Text = "Text Input"
        Me.CMDText.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.CMDText.UseVisualStyleBackColor = True
        '
        'VListViewText
        '
        Me.VListViewText.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VListViewText.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.VListViewText.Location = New System.Drawing.Point(0, 3)
        Me.VListViewText.Margin = New System.Windows.Forms.Padding(0)
        Me.VListViewText.Name = "VListViewText"
        Me.VListViewText.Size = New System.Drawing.Size(230, 137)
        Me.VListViewText.TabIndex = 2
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.CMDTopText)
        Me.TabPage11.Controls.Add(Me.VListViewTopText)
        Me.TabPage11.Location = New System.Drawing.Point(4, 22)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage11.Size = New System.Drawing.Size(233, 141)
        Me.TabPage11.TabIndex = 1
        Me.TabPage11.Tag = "TopText"
        Me.TabPage11.Text = "Top-Text"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'CMDTopText
        '
        Me.CMDTopText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMDTopText.ImageKey = "(none)"
        Me.CMDTopText.Location = New System.Drawing.Point(148, 6)
        Me.CMDTopText.Name = "CMDTopText"
        Me.CMDTopText.Size = New System.Drawing.Size(82, 23)
        Me.CMDTopText.TabIndex = 9
        Me.CMDTopText.Text = "Text Input"
        Me.CMDTopText.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.CMDTopText.UseVisualStyleBackColor = True
        '
        'VListViewTopText
        '
        Me.VListViewTopText.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VListViewTopText.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.VListViewTopText.Location = New System.Drawing.Point(0, 3)
        Me.VListViewTopText.Margin = New System.Windows.Forms.Padding(0)
        Me.VListViewTopText.Name = "VListViewTopText"
        Me.VListViewTopText.Size = New System.Drawing.Size(230, 137)
        Me.VListViewTopText.TabIndex = 3
        '
        'CHK60degreeText
        '
        Me.CHK60degreeText.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CHK60degreeText.Appearance = System.Windows.Forms.Appearance.Button
        Me.CHK60degreeText.AutoSize = True
        Me.CHK60degreeText.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CHK60degreeText.Location = New System.Drawing.Point(69, 236)
        Me.CHK60degreeText.Name = "CHK60degreeText"
        Me.CHK60degreeText.Size = New System.Drawing.Size(70, 23)
        Me.CHK60degreeText.TabIndex = 15
        Me.CHK60degreeText.Text = "60 degrees"
        Me.CHK60degreeText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CHK60degreeText.UseVisualStyleBackColor = True
        '
        'CHKoneDegreeText
        '
        Me.CHKoneDegreeText.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CHKoneDegreeText.Appearance = System.Windows.Forms.Appearance.Button
        Me.CHKoneDegreeText.AutoSize = True
        Me.CHKoneDegreeText.Checked = True
        Me.CHKoneDegreeText.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKoneDegreeText.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CHKoneDegreeText.Location = New System.Drawing.Point(4, 236)
        Me.CHKoneDegreeText.Name = "CHKoneDegreeText"
        Me.CHKoneDegreeText.Size = New System.Drawing.Size(59, 23)
        Me.CHKoneDegreeText.TabIndex = 14
        Me.CHKoneDegreeText.Text = "1 degree"
        Me.CHKoneDegreeText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CHKoneDegreeText.UseVisualStyleBackColor = True
        '
        'CHKRandomRotationText
        '
        Me.CHKRandomRotationText.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CHKRandomRotationText.Appearance = System.Windows.Forms.Appearance.Button
        Me.CHKRandomRotationText.AutoSize = True
        Me.CHKRandomRotationText.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CHKRandomRotationText.Location = New System.Drawing.Point(144, 236)
        Me.CHKRandomRotationText.Name = "CHKRandomRotationText"
        Me.CHKRandomRotationText.Size = New System.Drawing.Size(100, 23)
        Me.CHKRandomRotationText.TabIndex = 13
        Me.CHKRandomRotationText.Text = "Random Rotation"
        Me.CHKRandomRotationText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CHKRandomRotationText.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(2, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Text"
        '
        'VFontCMDText
        '
        Me.VFontCMDText.Location = New System.Drawing.Point(207, 6)
        Me.VFontCMDText.Margin = New System.Windows.Forms.Padding(0)
        Me.VFontCMDText.Name = "VFontCMDText"
        Me.VFontCMDText.Size = New System.Drawing.Size(34, 25)
        Me.VFontCMDText.TabIndex = 6
        '
        'VFarbCMD_Text
        '
        Me.VFarbCMD_Text.Location = New System.Drawing.Point(171, 6)
        Me.VFarbCMD_Text.Margin = New System.Windows.Forms.Padding(0)
        Me.VFarbCMD_Text.Name = "VFarbCMD_Text"
        Me.VFarbCMD_Text.Size = New System.Drawing.Size(34, 25)
        Me.VFarbCMD_Text.TabIndex = 4
        '
        'VWinkel_TXT
        '
        Me.VWinkel_TXT.Location = New System.Drawing.Point(81, 34)
        Me.VWinkel_TXT.Name = "VWinkel_TXT"
        Me.VWinkel_TXT.Size = New System.Drawing.Size(167, 30)
        Me.VWinkel_TXT.TabIndex = 5
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage6.Controls.Add(Me.CHK60degreeBackground)
        Me.TabPage6.Controls.Add(Me.CHKoneDegreeBackground)
        Me.TabPage6.Controls.Add(Me.CHKRandomRotationBackground)
        Me.TabPage6.Controls.Add(Me.Label6)
        Me.TabPage6.Controls.Add(Me.VPercent_Back)
        Me.TabPage6.Controls.Add(Me.VWinkel_Back)
        Me.TabPage6.Controls.Add(Me.VListViewBackGround)
        Me.TabPage6.ImageIndex = 7
        Me.TabPage6.Location = New System.Drawing.Point(4, 26)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(247, 265)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Tag = "Background"
        Me.TabPage6.ToolTipText = "Background"
        '
        'CHK60degreeBackground
        '
        Me.CHK60degreeBackground.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CHK60degreeBackground.Appearance = System.Windows.Forms.Appearance.Button
        Me.CHK60degreeBackground.AutoSize = True
        Me.CHK60degreeBackground.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CHK60degreeBackground.Location = New System.Drawing.Point(69, 236)
        Me.CHK60degreeBackground.Name = "CHK60degreeBackground"
        Me.CHK60degreeBackground.Size = New System.Drawing.Size(70, 23)
        Me.CHK60degreeBackground.TabIndex = 15
        Me.CHK60degreeBackground.Text = "60 degrees"
        Me.CHK60degreeBackground.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CHK60degreeBackground.UseVisualStyleBackColor = True
        '
        'CHKoneDegreeBackground
        '
        Me.CHKoneDegreeBackground.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CHKoneDegreeBackground.Appearance = System.Windows.Forms.Appearance.Button
        Me.CHKoneDegreeBackground.AutoSize = True
        Me.CHKoneDegreeBackground.Checked = True
        Me.CHKoneDegreeBackground.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKoneDegreeBackground.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CHKoneDegreeBackground.Location = New System.Drawing.Point(4, 236)
        Me.CHKoneDegreeBackground.Name = "CHKoneDegreeBackground"
        Me.CHKoneDegreeBackground.Size = New System.Drawing.Size(59, 23)
        Me.CHKoneDegreeBackground.TabIndex = 14
        Me.CHKoneDegreeBackground.Text = "1 degree"
        Me.CHKoneDegreeBackground.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CHKoneDegreeBackground.UseVisualStyleBackColor = True
        '
        'CHKRandomRotationBackground
        '
        Me.CHKRandomRotationBackground.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CHKRandomRotationBackground.Appearance = System.Windows.Forms.Appearance.Button
        Me.CHKRandomRotationBackground.AutoSize = True
        Me.CHKRandomRotationBackground.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CHKRandomRotationBackground.Location = New System.Drawing.Point(144, 236)
        Me.CHKRandomRotationBackground.Name = "CHKRandomRotationBackground"
        Me.CHKRandomRotationBackground.Size = New System.Drawing.Size(100, 23)
        Me.CHKRandomRotationBackground.TabIndex = 13
        Me.CHKRandomRotationBackground.Text = "Random Rotation"
        Me.CHKRandomRotationBackground.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CHKRandomRotationBackground.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(2, 3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Background"
        '
        'VPercent_Back
        '
        Me.VPercent_Back.Location = New System.Drawing.Point(73, 32)
        Me.VPercent_Back.Name = "VPercent_Back"
        Me.VPercent_Back.Size = New System.Drawing.Size(169, 32)
        Me.VPercent_Back.TabIndex = 8
        '
        'VWinkel_Back
        '
        Me.VWinkel_Back.Location = New System.Drawing.Point(73, 4)
        Me.VWinkel_Back.Name = "VWinkel_Back"
        Me.VWinkel_Back.Size = New System.Drawing.Size(167, 30)
        Me.VWinkel_Back.TabIndex = 6
        '
        'VListViewBackGround
        '
        Me.VListViewBackGround.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VListViewBackGround.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.VListViewBackGround.Location = New System.Drawing.Point(3, 65)
        Me.VListViewBackGround.Margin = New System.Windows.Forms.Padding(0)
        Me.VListViewBackGround.Name = "VListViewBackGround"
        Me.VListViewBackGround.Size = New System.Drawing.Size(241, 168)
        Me.VListViewBackGround.TabIndex = 2
        '
        'TXTHelp
        '
        Me.TXTHelp.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TXTHelp.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TXTHelp.Location = New System.Drawing.Point(3, 3)
        Me.TXTHelp.Multiline = True
        Me.TXTHelp.Name = "TXTHelp"
        Me.TXTHelp.ReadOnly = True
        Me.TXTHelp.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TXTHelp.Size = New System.Drawing.Size(254, 157)
        Me.TXTHelp.TabIndex = 16
        Me.TXTHelp.TabStop = False
        Me.TXTHelp.Text = "Help Text"
        '
        'VMap1
        '
        Me.VMap1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VMap1.bOnLoad = True
        Me.VMap1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.VMap1.Location = New System.Drawing.Point(260, 1)
        Me.VMap1.Name = "VMap1"
        Me.VMap1.Size = New System.Drawing.Size(757, 770)
        Me.VMap1.TabIndex = 0
        Me.VMap1.Zoom = 0.0!
        '
        'FRMMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 772)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.MainToolStrip)
        Me.Controls.Add(Me.VMap1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(1024, 770)
        Me.Name = "FRMMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Hex Draw 1.1"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.MainToolStrip.ResumeLayout(False)
        Me.MainToolStrip.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.TrackBarZoom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolTab.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.TrackBarTerrainRange, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.TrackBarHexside, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarShift, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabStreet.ResumeLayout(False)
        Me.TabPage12.ResumeLayout(False)
        Me.TabPage13.ResumeLayout(False)
        CType(Me.TrackBarStreet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.PicLayerTab.ResumeLayout(False)
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.TabPage10.ResumeLayout(False)
        Me.TabPage10.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabText.ResumeLayout(False)
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage11.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
