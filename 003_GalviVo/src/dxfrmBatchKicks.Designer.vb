<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dxfrmBatchKicks
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim CustomGridLine1 As DravoTec.WinForms.CustomGridLine = New DravoTec.WinForms.CustomGridLine()
        Dim CustomGridLine2 As DravoTec.WinForms.CustomGridLine = New DravoTec.WinForms.CustomGridLine()
        Dim CustomGridLine3 As DravoTec.WinForms.CustomGridLine = New DravoTec.WinForms.CustomGridLine()
        Dim SeriesAttributes1 As DravoTec.WinForms.SeriesAttributes = New DravoTec.WinForms.SeriesAttributes()
        Dim SeriesAttributes2 As DravoTec.WinForms.SeriesAttributes = New DravoTec.WinForms.SeriesAttributes()
        Dim SeriesAttributes3 As DravoTec.WinForms.SeriesAttributes = New DravoTec.WinForms.SeriesAttributes()
        Dim CustomGridLine4 As DravoTec.WinForms.CustomGridLine = New DravoTec.WinForms.CustomGridLine()
        Dim CustomGridLine5 As DravoTec.WinForms.CustomGridLine = New DravoTec.WinForms.CustomGridLine()
        Dim SeriesAttributes4 As DravoTec.WinForms.SeriesAttributes = New DravoTec.WinForms.SeriesAttributes()
        Dim SeriesAttributes5 As DravoTec.WinForms.SeriesAttributes = New DravoTec.WinForms.SeriesAttributes()
        Dim SeriesAttributes6 As DravoTec.WinForms.SeriesAttributes = New DravoTec.WinForms.SeriesAttributes()
        Dim CustomGridLine7 As DravoTec.WinForms.CustomGridLine = New DravoTec.WinForms.CustomGridLine()
        Dim CustomGridLine8 As DravoTec.WinForms.CustomGridLine = New DravoTec.WinForms.CustomGridLine()
        Dim GradientBackground1 As DravoTec.WinForms.Adornments.GradientBackground = New DravoTec.WinForms.Adornments.GradientBackground()
        Dim SeriesAttributes7 As DravoTec.WinForms.SeriesAttributes = New DravoTec.WinForms.SeriesAttributes()
        Dim SeriesAttributes8 As DravoTec.WinForms.SeriesAttributes = New DravoTec.WinForms.SeriesAttributes()
        Dim SeriesAttributes9 As DravoTec.WinForms.SeriesAttributes = New DravoTec.WinForms.SeriesAttributes()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dxfrmBatchKicks))
        Me.BatchKicksBarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barStatus = New DevExpress.XtraBars.Bar()
        Me.bsiMenuPanels = New DevExpress.XtraBars.BarSubItem()
        Me.bsiMenuOptionsPanel = New DevExpress.XtraBars.BarSubItem()
        Me.bciShowOptionsPanel = New DevExpress.XtraBars.BarCheckItem()
        Me.bciHideOptionsPanel = New DevExpress.XtraBars.BarCheckItem()
        Me.bciAutoHideOptionsPanel = New DevExpress.XtraBars.BarCheckItem()
        Me.bsiMenuDataGridPanel = New DevExpress.XtraBars.BarSubItem()
        Me.bciShowDataGridPanel = New DevExpress.XtraBars.BarCheckItem()
        Me.bciHideDataGridPanel = New DevExpress.XtraBars.BarCheckItem()
        Me.bciAutoHideDataGridPanel = New DevExpress.XtraBars.BarCheckItem()
        Me.bbiMovePrevious = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiMoveNext = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSynchronize = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiHelp = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCancel = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAccept = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.BatchKicksDockManager = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.images24x24 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.panelContainer1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.dpOptions = New DevExpress.XtraBars.Docking.DockPanel()
        Me.ControlContainer1 = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.ceditAntiAliasing = New DevExpress.XtraEditors.CheckEdit()
        Me.lcReturnTime = New DevExpress.XtraEditors.LabelControl()
        Me.gcViews = New DevExpress.XtraEditors.GroupControl()
        Me.ceditViewAveragedData = New DevExpress.XtraEditors.CheckEdit()
        Me.ceditViewStartKickFilter = New DevExpress.XtraEditors.CheckEdit()
        Me.ceditViewRawSignal = New DevExpress.XtraEditors.CheckEdit()
        Me.lcKickTime = New DevExpress.XtraEditors.LabelControl()
        Me.lcStartTime = New DevExpress.XtraEditors.LabelControl()
        Me.dpGrid = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.GridControlBatch = New DevExpress.XtraGrid.GridControl()
        Me.GridViewBatch = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.images16x16 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.bciOptionsPanel = New DevExpress.XtraBars.BarCheckItem()
        Me.bciDataGridPanel = New DevExpress.XtraBars.BarCheckItem()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem3 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem4 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem5 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem6 = New DevExpress.XtraBars.BarButtonItem()
        Me.images32x32 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.images48x48 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ToolTipController1 = New DevExpress.Utils.ToolTipController(Me.components)
        Me.SplitContainerControl2 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.cfxGraph = New DravoTec.WinForms.Chart()
        Me.cfxFull = New DravoTec.WinForms.Chart()
        Me.SplitContainerControl3 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.cfxStripChart = New DravoTec.WinForms.Chart()
        Me.cfxStripChartOther = New DravoTec.WinForms.Chart()
        CType(Me.BatchKicksBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BatchKicksDockManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.images24x24, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelContainer1.SuspendLayout()
        Me.dpOptions.SuspendLayout()
        Me.ControlContainer1.SuspendLayout()
        CType(Me.ceditAntiAliasing.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcViews, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcViews.SuspendLayout()
        CType(Me.ceditViewAveragedData.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceditViewStartKickFilter.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceditViewRawSignal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.dpGrid.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.GridControlBatch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewBatch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.images16x16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.images32x32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.images48x48, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl2.SuspendLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.cfxGraph, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cfxFull, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl3.SuspendLayout()
        CType(Me.cfxStripChart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cfxStripChartOther, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BatchKicksBarManager
        '
        Me.BatchKicksBarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.barStatus})
        Me.BatchKicksBarManager.DockControls.Add(Me.barDockControlTop)
        Me.BatchKicksBarManager.DockControls.Add(Me.barDockControlBottom)
        Me.BatchKicksBarManager.DockControls.Add(Me.barDockControlLeft)
        Me.BatchKicksBarManager.DockControls.Add(Me.barDockControlRight)
        Me.BatchKicksBarManager.DockManager = Me.BatchKicksDockManager
        Me.BatchKicksBarManager.Form = Me
        Me.BatchKicksBarManager.Images = Me.images16x16
        Me.BatchKicksBarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.bbiAccept, Me.bbiHelp, Me.bsiMenuPanels, Me.bciOptionsPanel, Me.bciDataGridPanel, Me.bsiMenuOptionsPanel, Me.bsiMenuDataGridPanel, Me.BarButtonItem1, Me.BarButtonItem2, Me.BarButtonItem3, Me.BarButtonItem4, Me.BarButtonItem5, Me.BarButtonItem6, Me.bciShowOptionsPanel, Me.bciHideOptionsPanel, Me.bciAutoHideOptionsPanel, Me.bciShowDataGridPanel, Me.bciHideDataGridPanel, Me.bciAutoHideDataGridPanel, Me.bbiMovePrevious, Me.bbiMoveNext, Me.bbiSynchronize, Me.bbiCancel})
        Me.BatchKicksBarManager.LargeImages = Me.images24x24
        Me.BatchKicksBarManager.MaxItemId = 28
        Me.BatchKicksBarManager.StatusBar = Me.barStatus
        '
        'barStatus
        '
        Me.barStatus.BarName = "Status bar"
        Me.barStatus.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.barStatus.DockCol = 0
        Me.barStatus.DockRow = 0
        Me.barStatus.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.barStatus.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bsiMenuPanels), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiMovePrevious), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiMoveNext), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiSynchronize), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiHelp), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiCancel), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiAccept)})
        Me.barStatus.OptionsBar.AllowQuickCustomization = False
        Me.barStatus.OptionsBar.DrawDragBorder = False
        Me.barStatus.OptionsBar.UseWholeRow = True
        Me.barStatus.Text = "Status bar"
        '
        'bsiMenuPanels
        '
        Me.bsiMenuPanels.Caption = "Panels"
        Me.bsiMenuPanels.Id = 7
        Me.bsiMenuPanels.ImageIndex = 14
        Me.bsiMenuPanels.LargeImageIndex = 14
        Me.bsiMenuPanels.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bsiMenuOptionsPanel), New DevExpress.XtraBars.LinkPersistInfo(Me.bsiMenuDataGridPanel)})
        Me.bsiMenuPanels.Name = "bsiMenuPanels"
        Me.bsiMenuPanels.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bsiMenuOptionsPanel
        '
        Me.bsiMenuOptionsPanel.Caption = "Options Panel"
        Me.bsiMenuOptionsPanel.Id = 10
        Me.bsiMenuOptionsPanel.ImageIndex = 16
        Me.bsiMenuOptionsPanel.LargeImageIndex = 16
        Me.bsiMenuOptionsPanel.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bciShowOptionsPanel), New DevExpress.XtraBars.LinkPersistInfo(Me.bciHideOptionsPanel), New DevExpress.XtraBars.LinkPersistInfo(Me.bciAutoHideOptionsPanel)})
        Me.bsiMenuOptionsPanel.Name = "bsiMenuOptionsPanel"
        Me.bsiMenuOptionsPanel.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bciShowOptionsPanel
        '
        Me.bciShowOptionsPanel.Caption = "Visible"
        Me.bciShowOptionsPanel.Checked = True
        Me.bciShowOptionsPanel.Id = 18
        Me.bciShowOptionsPanel.Name = "bciShowOptionsPanel"
        '
        'bciHideOptionsPanel
        '
        Me.bciHideOptionsPanel.Caption = "Hidden"
        Me.bciHideOptionsPanel.Id = 19
        Me.bciHideOptionsPanel.Name = "bciHideOptionsPanel"
        '
        'bciAutoHideOptionsPanel
        '
        Me.bciAutoHideOptionsPanel.Caption = "Auto-Hide"
        Me.bciAutoHideOptionsPanel.Id = 20
        Me.bciAutoHideOptionsPanel.Name = "bciAutoHideOptionsPanel"
        '
        'bsiMenuDataGridPanel
        '
        Me.bsiMenuDataGridPanel.Caption = "Data Grid Panel"
        Me.bsiMenuDataGridPanel.Id = 11
        Me.bsiMenuDataGridPanel.ImageIndex = 15
        Me.bsiMenuDataGridPanel.LargeImageIndex = 15
        Me.bsiMenuDataGridPanel.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bciShowDataGridPanel), New DevExpress.XtraBars.LinkPersistInfo(Me.bciHideDataGridPanel), New DevExpress.XtraBars.LinkPersistInfo(Me.bciAutoHideDataGridPanel)})
        Me.bsiMenuDataGridPanel.Name = "bsiMenuDataGridPanel"
        Me.bsiMenuDataGridPanel.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bciShowDataGridPanel
        '
        Me.bciShowDataGridPanel.Caption = "Visible"
        Me.bciShowDataGridPanel.Checked = True
        Me.bciShowDataGridPanel.Id = 21
        Me.bciShowDataGridPanel.Name = "bciShowDataGridPanel"
        '
        'bciHideDataGridPanel
        '
        Me.bciHideDataGridPanel.Caption = "Hidden"
        Me.bciHideDataGridPanel.Id = 22
        Me.bciHideDataGridPanel.Name = "bciHideDataGridPanel"
        '
        'bciAutoHideDataGridPanel
        '
        Me.bciAutoHideDataGridPanel.Caption = "Auto-Hide"
        Me.bciAutoHideDataGridPanel.Id = 23
        Me.bciAutoHideDataGridPanel.Name = "bciAutoHideDataGridPanel"
        '
        'bbiMovePrevious
        '
        Me.bbiMovePrevious.Caption = "Previous"
        Me.bbiMovePrevious.Id = 24
        Me.bbiMovePrevious.ImageIndex = 18
        Me.bbiMovePrevious.LargeImageIndex = 18
        Me.bbiMovePrevious.Name = "bbiMovePrevious"
        Me.bbiMovePrevious.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiMoveNext
        '
        Me.bbiMoveNext.Caption = "Next"
        Me.bbiMoveNext.Id = 25
        Me.bbiMoveNext.ImageIndex = 17
        Me.bbiMoveNext.LargeImageIndex = 17
        Me.bbiMoveNext.Name = "bbiMoveNext"
        Me.bbiMoveNext.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiSynchronize
        '
        Me.bbiSynchronize.Caption = "Synchronize"
        Me.bbiSynchronize.Id = 26
        Me.bbiSynchronize.ImageIndex = 19
        Me.bbiSynchronize.LargeImageIndex = 19
        Me.bbiSynchronize.Name = "bbiSynchronize"
        Me.bbiSynchronize.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiHelp
        '
        Me.bbiHelp.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.bbiHelp.Caption = "Help"
        Me.bbiHelp.Id = 6
        Me.bbiHelp.ImageIndex = 13
        Me.bbiHelp.LargeImageIndex = 13
        Me.bbiHelp.Name = "bbiHelp"
        Me.bbiHelp.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiCancel
        '
        Me.bbiCancel.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.bbiCancel.Caption = "Cancel"
        Me.bbiCancel.Id = 27
        Me.bbiCancel.ImageIndex = 6
        Me.bbiCancel.LargeImageIndex = 6
        Me.bbiCancel.Name = "bbiCancel"
        Me.bbiCancel.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiAccept
        '
        Me.bbiAccept.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.bbiAccept.Caption = "Accept"
        Me.bbiAccept.Id = 0
        Me.bbiAccept.ImageIndex = 7
        Me.bbiAccept.LargeImageIndex = 7
        Me.bbiAccept.Name = "bbiAccept"
        Me.bbiAccept.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BatchKicksDockManager
        '
        Me.BatchKicksDockManager.Form = Me
        Me.BatchKicksDockManager.Images = Me.images24x24
        Me.BatchKicksDockManager.RootPanels.AddRange(New DevExpress.XtraBars.Docking.DockPanel() {Me.panelContainer1})
        Me.BatchKicksDockManager.TopZIndexControls.AddRange(New String() {"DevExpress.XtraBars.BarDockControl", "System.Windows.Forms.StatusBar", "DevExpress.XtraBars.Ribbon.RibbonStatusBar", "DevExpress.XtraBars.Ribbon.RibbonControl"})
        '
        'images24x24
        '
        Me.images24x24.ImageSize = New System.Drawing.Size(24, 24)
        Me.images24x24.ImageStream = CType(resources.GetObject("images24x24.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        '
        'panelContainer1
        '
        Me.panelContainer1.Controls.Add(Me.dpOptions)
        Me.panelContainer1.Controls.Add(Me.dpGrid)
        Me.panelContainer1.Dock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.panelContainer1.ID = New System.Guid("947385b4-9f37-4131-9e79-2fc67fa5e98b")
        Me.panelContainer1.Location = New System.Drawing.Point(0, 0)
        Me.panelContainer1.Name = "panelContainer1"
        Me.panelContainer1.Size = New System.Drawing.Size(215, 538)
        Me.panelContainer1.Text = "panelContainer1"
        '
        'dpOptions
        '
        Me.dpOptions.Controls.Add(Me.ControlContainer1)
        Me.dpOptions.Dock = DevExpress.XtraBars.Docking.DockingStyle.Fill
        Me.dpOptions.FloatVertical = True
        Me.dpOptions.ID = New System.Guid("5123adae-0e41-4ef8-9b50-f3ac5ed42136")
        Me.dpOptions.ImageIndex = 16
        Me.dpOptions.Location = New System.Drawing.Point(0, 0)
        Me.dpOptions.Name = "dpOptions"
        Me.dpOptions.Options.AllowDockBottom = False
        Me.dpOptions.Options.AllowDockLeft = False
        Me.dpOptions.Options.AllowDockRight = False
        Me.dpOptions.Options.AllowDockTop = False
        Me.dpOptions.Options.AllowFloating = False
        Me.dpOptions.Options.FloatOnDblClick = False
        Me.dpOptions.Options.ShowMaximizeButton = False
        Me.dpOptions.Size = New System.Drawing.Size(215, 224)
        Me.dpOptions.Text = "Options"
        '
        'ControlContainer1
        '
        Me.ControlContainer1.Controls.Add(Me.ceditAntiAliasing)
        Me.ControlContainer1.Controls.Add(Me.lcReturnTime)
        Me.ControlContainer1.Controls.Add(Me.gcViews)
        Me.ControlContainer1.Controls.Add(Me.lcKickTime)
        Me.ControlContainer1.Controls.Add(Me.lcStartTime)
        Me.ControlContainer1.Location = New System.Drawing.Point(3, 25)
        Me.ControlContainer1.Name = "ControlContainer1"
        Me.ControlContainer1.Size = New System.Drawing.Size(209, 196)
        Me.ControlContainer1.TabIndex = 0
        '
        'ceditAntiAliasing
        '
        Me.ceditAntiAliasing.Location = New System.Drawing.Point(7, 99)
        Me.ceditAntiAliasing.Name = "ceditAntiAliasing"
        Me.ceditAntiAliasing.Properties.Caption = "Chart Smoothing (Anti-Aliasing)"
        Me.ceditAntiAliasing.Size = New System.Drawing.Size(194, 19)
        Me.ceditAntiAliasing.TabIndex = 6
        '
        'lcReturnTime
        '
        Me.lcReturnTime.Appearance.Options.UseTextOptions = True
        Me.lcReturnTime.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.lcReturnTime.AutoEllipsis = True
        Me.lcReturnTime.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lcReturnTime.Location = New System.Drawing.Point(28, 168)
        Me.lcReturnTime.Name = "lcReturnTime"
        Me.lcReturnTime.Size = New System.Drawing.Size(62, 13)
        Me.lcReturnTime.TabIndex = 5
        Me.lcReturnTime.Text = "lcReturnTime"
        '
        'gcViews
        '
        Me.gcViews.Controls.Add(Me.ceditViewAveragedData)
        Me.gcViews.Controls.Add(Me.ceditViewStartKickFilter)
        Me.gcViews.Controls.Add(Me.ceditViewRawSignal)
        Me.gcViews.Location = New System.Drawing.Point(9, 3)
        Me.gcViews.Name = "gcViews"
        Me.gcViews.Size = New System.Drawing.Size(140, 90)
        Me.gcViews.TabIndex = 0
        Me.gcViews.Text = "Chart Views"
        '
        'ceditViewAveragedData
        '
        Me.ceditViewAveragedData.Location = New System.Drawing.Point(17, 66)
        Me.ceditViewAveragedData.Name = "ceditViewAveragedData"
        Me.ceditViewAveragedData.Properties.Caption = "Auto-Gained Data"
        Me.ceditViewAveragedData.Size = New System.Drawing.Size(118, 19)
        Me.ceditViewAveragedData.TabIndex = 2
        '
        'ceditViewStartKickFilter
        '
        Me.ceditViewStartKickFilter.EditValue = True
        Me.ceditViewStartKickFilter.Location = New System.Drawing.Point(17, 45)
        Me.ceditViewStartKickFilter.Name = "ceditViewStartKickFilter"
        Me.ceditViewStartKickFilter.Properties.Caption = "Start-Kick Trace"
        Me.ceditViewStartKickFilter.Size = New System.Drawing.Size(118, 19)
        Me.ceditViewStartKickFilter.TabIndex = 1
        '
        'ceditViewRawSignal
        '
        Me.ceditViewRawSignal.EditValue = True
        Me.ceditViewRawSignal.Location = New System.Drawing.Point(17, 24)
        Me.ceditViewRawSignal.Name = "ceditViewRawSignal"
        Me.ceditViewRawSignal.Properties.Caption = "Raw Signal"
        Me.ceditViewRawSignal.Size = New System.Drawing.Size(118, 19)
        Me.ceditViewRawSignal.TabIndex = 0
        '
        'lcKickTime
        '
        Me.lcKickTime.Appearance.Options.UseTextOptions = True
        Me.lcKickTime.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.lcKickTime.AutoEllipsis = True
        Me.lcKickTime.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lcKickTime.Location = New System.Drawing.Point(28, 146)
        Me.lcKickTime.Name = "lcKickTime"
        Me.lcKickTime.Size = New System.Drawing.Size(47, 13)
        Me.lcKickTime.TabIndex = 4
        Me.lcKickTime.Text = "lcKickTime"
        '
        'lcStartTime
        '
        Me.lcStartTime.Appearance.Options.UseTextOptions = True
        Me.lcStartTime.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.lcStartTime.AutoEllipsis = True
        Me.lcStartTime.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lcStartTime.Location = New System.Drawing.Point(28, 124)
        Me.lcStartTime.Name = "lcStartTime"
        Me.lcStartTime.Size = New System.Drawing.Size(53, 13)
        Me.lcStartTime.TabIndex = 3
        Me.lcStartTime.Text = "lcStartTime"
        '
        'dpGrid
        '
        Me.dpGrid.Controls.Add(Me.DockPanel1_Container)
        Me.dpGrid.Dock = DevExpress.XtraBars.Docking.DockingStyle.Fill
        Me.dpGrid.ID = New System.Guid("9ffbca78-2a3e-43e9-9769-3a9ccf6c114b")
        Me.dpGrid.ImageIndex = 15
        Me.dpGrid.Location = New System.Drawing.Point(0, 224)
        Me.dpGrid.Name = "dpGrid"
        Me.dpGrid.Options.AllowDockBottom = False
        Me.dpGrid.Options.AllowDockLeft = False
        Me.dpGrid.Options.AllowDockRight = False
        Me.dpGrid.Options.AllowDockTop = False
        Me.dpGrid.Options.AllowFloating = False
        Me.dpGrid.Options.FloatOnDblClick = False
        Me.dpGrid.Options.ShowMaximizeButton = False
        Me.dpGrid.Size = New System.Drawing.Size(215, 314)
        Me.dpGrid.Text = "Data Grid"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.Controls.Add(Me.GridControlBatch)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(3, 25)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(209, 286)
        Me.DockPanel1_Container.TabIndex = 0
        '
        'GridControlBatch
        '
        Me.GridControlBatch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControlBatch.Location = New System.Drawing.Point(0, 0)
        Me.GridControlBatch.LookAndFeel.SkinName = "Stardust"
        Me.GridControlBatch.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlBatch.MainView = Me.GridViewBatch
        Me.GridControlBatch.Name = "GridControlBatch"
        Me.GridControlBatch.Size = New System.Drawing.Size(209, 286)
        Me.GridControlBatch.TabIndex = 4
        Me.GridControlBatch.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewBatch})
        '
        'GridViewBatch
        '
        Me.GridViewBatch.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GridViewBatch.AppearancePrint.EvenRow.Options.UseTextOptions = True
        Me.GridViewBatch.AppearancePrint.EvenRow.TextOptions.Trimming = DevExpress.Utils.Trimming.EllipsisWord
        Me.GridViewBatch.AppearancePrint.GroupRow.BackColor = System.Drawing.Color.SeaShell
        Me.GridViewBatch.AppearancePrint.GroupRow.Options.UseBackColor = True
        Me.GridViewBatch.AppearancePrint.GroupRow.Options.UseTextOptions = True
        Me.GridViewBatch.AppearancePrint.GroupRow.TextOptions.Trimming = DevExpress.Utils.Trimming.EllipsisWord
        Me.GridViewBatch.AppearancePrint.HeaderPanel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GridViewBatch.AppearancePrint.HeaderPanel.Options.UseBackColor = True
        Me.GridViewBatch.AppearancePrint.HeaderPanel.Options.UseTextOptions = True
        Me.GridViewBatch.AppearancePrint.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridViewBatch.AppearancePrint.HeaderPanel.TextOptions.Trimming = DevExpress.Utils.Trimming.EllipsisPath
        Me.GridViewBatch.AppearancePrint.HeaderPanel.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Bottom
        Me.GridViewBatch.AppearancePrint.OddRow.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.GridViewBatch.AppearancePrint.OddRow.Options.UseBackColor = True
        Me.GridViewBatch.AppearancePrint.OddRow.Options.UseTextOptions = True
        Me.GridViewBatch.AppearancePrint.OddRow.TextOptions.Trimming = DevExpress.Utils.Trimming.EllipsisWord
        Me.GridViewBatch.AppearancePrint.Row.Options.UseTextOptions = True
        Me.GridViewBatch.AppearancePrint.Row.TextOptions.Trimming = DevExpress.Utils.Trimming.EllipsisWord
        Me.GridViewBatch.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GridViewBatch.GridControl = Me.GridControlBatch
        Me.GridViewBatch.Name = "GridViewBatch"
        Me.GridViewBatch.OptionsBehavior.Editable = False
        Me.GridViewBatch.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewBatch.OptionsCustomization.AllowFilter = False
        Me.GridViewBatch.OptionsCustomization.AllowGroup = False
        Me.GridViewBatch.OptionsCustomization.AllowSort = False
        Me.GridViewBatch.OptionsLayout.Columns.StoreAllOptions = True
        Me.GridViewBatch.OptionsLayout.Columns.StoreAppearance = True
        Me.GridViewBatch.OptionsMenu.EnableColumnMenu = False
        Me.GridViewBatch.OptionsMenu.EnableFooterMenu = False
        Me.GridViewBatch.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridViewBatch.OptionsPrint.EnableAppearanceOddRow = True
        Me.GridViewBatch.OptionsPrint.ExpandAllDetails = True
        Me.GridViewBatch.OptionsPrint.PrintDetails = True
        Me.GridViewBatch.OptionsPrint.PrintFooter = False
        Me.GridViewBatch.OptionsPrint.PrintGroupFooter = False
        Me.GridViewBatch.OptionsPrint.UsePrintStyles = True
        Me.GridViewBatch.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewBatch.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewBatch.OptionsView.ShowGroupPanel = False
        Me.GridViewBatch.OptionsView.ShowHorzLines = False
        Me.GridViewBatch.OptionsView.ShowIndicator = False
        Me.GridViewBatch.OptionsView.ShowVertLines = False
        '
        'images16x16
        '
        Me.images16x16.ImageStream = CType(resources.GetObject("images16x16.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        '
        'bciOptionsPanel
        '
        Me.bciOptionsPanel.Caption = "Options"
        Me.bciOptionsPanel.Checked = True
        Me.bciOptionsPanel.Id = 8
        Me.bciOptionsPanel.Name = "bciOptionsPanel"
        '
        'bciDataGridPanel
        '
        Me.bciDataGridPanel.Caption = "Data Grid"
        Me.bciDataGridPanel.Checked = True
        Me.bciDataGridPanel.Id = 9
        Me.bciDataGridPanel.Name = "bciDataGridPanel"
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "Visible"
        Me.BarButtonItem1.Id = 12
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'BarButtonItem2
        '
        Me.BarButtonItem2.Caption = "Hidden"
        Me.BarButtonItem2.Id = 13
        Me.BarButtonItem2.Name = "BarButtonItem2"
        '
        'BarButtonItem3
        '
        Me.BarButtonItem3.Caption = "Auto-Hide"
        Me.BarButtonItem3.Id = 14
        Me.BarButtonItem3.Name = "BarButtonItem3"
        '
        'BarButtonItem4
        '
        Me.BarButtonItem4.Caption = "Visible"
        Me.BarButtonItem4.Id = 15
        Me.BarButtonItem4.Name = "BarButtonItem4"
        '
        'BarButtonItem5
        '
        Me.BarButtonItem5.Caption = "Hidden"
        Me.BarButtonItem5.Id = 16
        Me.BarButtonItem5.Name = "BarButtonItem5"
        '
        'BarButtonItem6
        '
        Me.BarButtonItem6.Caption = "Auto-Hide"
        Me.BarButtonItem6.Id = 17
        Me.BarButtonItem6.Name = "BarButtonItem6"
        '
        'images32x32
        '
        Me.images32x32.ImageSize = New System.Drawing.Size(32, 32)
        Me.images32x32.ImageStream = CType(resources.GetObject("images32x32.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        '
        'images48x48
        '
        Me.images48x48.ImageSize = New System.Drawing.Size(48, 48)
        Me.images48x48.ImageStream = CType(resources.GetObject("images48x48.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        '
        'ToolTipController1
        '
        Me.ToolTipController1.AutoPopDelay = 10000
        Me.ToolTipController1.InitialDelay = 200
        Me.ToolTipController1.Rounded = True
        Me.ToolTipController1.ShowBeak = True
        Me.ToolTipController1.ToolTipType = DevExpress.Utils.ToolTipType.SuperTip
        '
        'SplitContainerControl2
        '
        Me.SplitContainerControl2.ContentImage = CType(resources.GetObject("SplitContainerControl2.ContentImage"), System.Drawing.Image)
        Me.SplitContainerControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl2.Horizontal = False
        Me.SplitContainerControl2.Location = New System.Drawing.Point(215, 0)
        Me.SplitContainerControl2.Name = "SplitContainerControl2"
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.SplitContainerControl1)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.SplitContainerControl3)
        Me.SplitContainerControl2.Size = New System.Drawing.Size(577, 538)
        Me.SplitContainerControl2.SplitterPosition = 158
        Me.SplitContainerControl2.TabIndex = 4
        Me.SplitContainerControl2.Text = "SplitContainerControl2"
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.cfxGraph)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.cfxFull)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(577, 158)
        Me.SplitContainerControl1.SplitterPosition = 266
        Me.SplitContainerControl1.TabIndex = 0
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'cfxGraph
        '
        Me.cfxGraph.AllSeries.Gallery = DravoTec.WinForms.Gallery.Scatter
        CustomGridLine1.Color = System.Drawing.Color.Lime
        CustomGridLine1.Value = 5.0R
        CustomGridLine1.Width = 3
        Me.cfxGraph.AxisX.CustomGridLines.AddRange(New DravoTec.WinForms.CustomGridLine() {CustomGridLine1})
        Me.cfxGraph.AxisX.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cfxGraph.AxisX.LabelAngle = 45
        Me.cfxGraph.AxisX.LabelsFormat.Decimals = 1
        Me.cfxGraph.AxisX.Title.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cfxGraph.AxisX.Title.LineAlignment = System.Drawing.StringAlignment.Far
        Me.cfxGraph.AxisX.Title.Separation = 10
        Me.cfxGraph.AxisX.Title.Text = ""
        Me.cfxGraph.AxisY.LabelAngle = 45
        Me.cfxGraph.AxisY.Title.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cfxGraph.AxisY.Title.LineAlignment = System.Drawing.StringAlignment.Near
        Me.cfxGraph.AxisY.Title.Separation = 10
        Me.cfxGraph.AxisY.Title.Text = ""
        Me.cfxGraph.AxisY.Visible = False
        Me.cfxGraph.AxisY2.LabelAngle = 45
        Me.cfxGraph.AxisY2.Title.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cfxGraph.AxisY2.Title.Separation = 10
        Me.cfxGraph.AxisY2.Title.Text = ""
        Me.cfxGraph.ContextMenus = False
        Me.cfxGraph.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cfxGraph.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cfxGraph.LegendBox.Dock = DravoTec.WinForms.DockArea.Bottom
        Me.cfxGraph.LegendBox.Visible = False
        Me.cfxGraph.Location = New System.Drawing.Point(0, 0)
        Me.cfxGraph.Name = "cfxGraph"
        Me.cfxGraph.PlotAreaMargin.Left = 15
        Me.cfxGraph.PlotAreaMargin.Right = 10
        Me.cfxGraph.PlotAreaMargin.Top = 10
        Me.cfxGraph.RandomData.Points = 1
        Me.cfxGraph.RandomData.Series = 1
        Me.cfxGraph.RandomData.Style = DravoTec.WinForms.RandomDataStyles.Values
        Me.cfxGraph.Size = New System.Drawing.Size(266, 158)
        Me.cfxGraph.TabIndex = 22
        Me.cfxGraph.ToolBar.Border = DravoTec.WinForms.DockBorder.Rectangular
        Me.cfxGraph.View3D.AngleX = 0
        Me.cfxGraph.View3D.AngleY = 0
        Me.cfxGraph.View3D.Enabled = True
        Me.cfxGraph.View3D.Rotated = True
        Me.cfxGraph.View3D.Shadow = DravoTec.WinForms.Shadow.None
        '
        'cfxFull
        '
        Me.cfxFull.AllSeries.MarkerShape = DravoTec.WinForms.MarkerShape.None
        CustomGridLine2.Alignment = System.Drawing.StringAlignment.Far
        CustomGridLine2.Color = System.Drawing.Color.Green
        CustomGridLine2.LineAlignment = System.Drawing.StringAlignment.Far
        CustomGridLine2.Text = "Data Start"
        CustomGridLine2.Value = 1.0R
        CustomGridLine2.Width = 3
        CustomGridLine3.Color = System.Drawing.Color.Red
        CustomGridLine3.Text = "Fluid Kick"
        CustomGridLine3.Value = 6.0R
        CustomGridLine3.Width = 3
        Me.cfxFull.AxisX.CustomGridLines.AddRange(New DravoTec.WinForms.CustomGridLine() {CustomGridLine2, CustomGridLine3})
        Me.cfxFull.AxisX.LabelAngle = 45
        Me.cfxFull.AxisX.LabelsFormat.Format = DravoTec.WinForms.AxisFormat.Number
        Me.cfxFull.AxisX.Max = 30.0R
        Me.cfxFull.AxisX.Min = 0R
        Me.cfxFull.AxisX.Title.Text = "SECONDS"
        Me.cfxFull.AxisY.Max = 32767.0R
        Me.cfxFull.AxisY.Min = -32767.0R
        Me.cfxFull.AxisY.Title.Text = "Y Axis"
        Me.cfxFull.AxisY.Visible = False
        Me.cfxFull.AxisY2.Visible = False
        Me.cfxFull.ContextMenus = False
        Me.cfxFull.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cfxFull.Highlight.Dimmed = False
        Me.cfxFull.Highlight.Enabled = False
        Me.cfxFull.Highlight.IgnorePointAttributes = True
        Me.cfxFull.Highlight.Speed = DravoTec.WinForms.HighlightSpeed.VeryFast
        Me.cfxFull.LegendBox.Visible = False
        Me.cfxFull.Location = New System.Drawing.Point(0, 0)
        Me.cfxFull.Name = "cfxFull"
        Me.cfxFull.RandomData.Points = 1
        Me.cfxFull.RandomData.Style = DravoTec.WinForms.RandomDataStyles.Values
        SeriesAttributes1.Line.Width = CType(0, Short)
        SeriesAttributes2.Line.Width = CType(0, Short)
        SeriesAttributes3.Color = System.Drawing.Color.Purple
        SeriesAttributes3.Line.Width = CType(0, Short)
        Me.cfxFull.Series.AddRange(New DravoTec.WinForms.SeriesAttributes() {SeriesAttributes1, SeriesAttributes2, SeriesAttributes3})
        Me.cfxFull.Size = New System.Drawing.Size(305, 158)
        Me.cfxFull.TabIndex = 1
        Me.cfxFull.Tag = "-1"
        '
        'SplitContainerControl3
        '
        Me.SplitContainerControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl3.Horizontal = False
        Me.SplitContainerControl3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl3.Name = "SplitContainerControl3"
        Me.SplitContainerControl3.Panel1.Controls.Add(Me.cfxStripChart)
        Me.SplitContainerControl3.Panel1.Text = "Panel1"
        Me.SplitContainerControl3.Panel2.Controls.Add(Me.cfxStripChartOther)
        Me.SplitContainerControl3.Panel2.Text = "Panel2"
        Me.SplitContainerControl3.Size = New System.Drawing.Size(577, 374)
        Me.SplitContainerControl3.SplitterPosition = 178
        Me.SplitContainerControl3.TabIndex = 1
        Me.SplitContainerControl3.Text = "SplitContainerControl3"
        '
        'cfxStripChart
        '
        Me.cfxStripChart.AllSeries.MarkerShape = DravoTec.WinForms.MarkerShape.None
        Me.cfxStripChart.AxisX.AutoScroll = True
        CustomGridLine4.Alignment = System.Drawing.StringAlignment.Far
        CustomGridLine4.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        CustomGridLine4.LineAlignment = System.Drawing.StringAlignment.Far
        CustomGridLine4.Text = "Data Start"
        CustomGridLine4.Value = 1.0R
        CustomGridLine4.Width = 3
        CustomGridLine5.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        CustomGridLine5.Text = "Fluid Kick"
        CustomGridLine5.Value = 6.0R
        CustomGridLine5.Width = 3
        Me.cfxStripChart.AxisX.CustomGridLines.AddRange(New DravoTec.WinForms.CustomGridLine() {CustomGridLine4, CustomGridLine5})
        Me.cfxStripChart.AxisX.LabelAngle = 45
        Me.cfxStripChart.AxisX.LabelsFormat.Decimals = 1
        Me.cfxStripChart.AxisX.LabelsFormat.Format = DravoTec.WinForms.AxisFormat.Number
        Me.cfxStripChart.AxisX.Max = 30.0R
        Me.cfxStripChart.AxisX.Min = 0R
        Me.cfxStripChart.AxisX.MinorStep = 0.5R
        Me.cfxStripChart.AxisX.Title.Text = "SECONDS"
        Me.cfxStripChart.AxisY.Title.Text = ""
        Me.cfxStripChart.AxisY.Visible = False
        Me.cfxStripChart.AxisY2.Visible = False
        Me.cfxStripChart.ContextMenus = False
        Me.cfxStripChart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cfxStripChart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cfxStripChart.Highlight.Dimmed = False
        Me.cfxStripChart.Highlight.Enabled = False
        Me.cfxStripChart.Highlight.IgnorePointAttributes = True
        Me.cfxStripChart.Highlight.Speed = DravoTec.WinForms.HighlightSpeed.VeryFast
        Me.cfxStripChart.LegendBox.Dock = DravoTec.WinForms.DockArea.Top
        Me.cfxStripChart.LegendBox.Visible = False
        Me.cfxStripChart.Location = New System.Drawing.Point(0, 0)
        Me.cfxStripChart.MainPane.Title.Text = ""
        Me.cfxStripChart.Name = "cfxStripChart"
        Me.cfxStripChart.RandomData.Points = 1
        Me.cfxStripChart.RandomData.Style = DravoTec.WinForms.RandomDataStyles.Values
        SeriesAttributes4.Line.Width = CType(0, Short)
        SeriesAttributes5.Line.Width = CType(0, Short)
        SeriesAttributes6.Color = System.Drawing.Color.Purple
        SeriesAttributes6.Line.Width = CType(0, Short)
        Me.cfxStripChart.Series.AddRange(New DravoTec.WinForms.SeriesAttributes() {SeriesAttributes4, SeriesAttributes5, SeriesAttributes6})
        Me.cfxStripChart.Size = New System.Drawing.Size(577, 178)
        Me.cfxStripChart.TabIndex = 1
        Me.cfxStripChart.Tag = "-1"
        '
        'cfxStripChartOther
        '
        Me.cfxStripChartOther.AllSeries.MarkerShape = DravoTec.WinForms.MarkerShape.None
        Me.cfxStripChartOther.AxisX.AutoScroll = True
        CustomGridLine7.Alignment = System.Drawing.StringAlignment.Far
        CustomGridLine7.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        CustomGridLine7.LineAlignment = System.Drawing.StringAlignment.Far
        CustomGridLine7.Text = "Data Start"
        CustomGridLine7.Value = 1.0R
        CustomGridLine7.Width = 3
        CustomGridLine8.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        CustomGridLine8.Text = "Fluid Kick"
        CustomGridLine8.Value = 6.0R
        CustomGridLine8.Width = 3
        Me.cfxStripChartOther.AxisX.CustomGridLines.AddRange(New DravoTec.WinForms.CustomGridLine() {CustomGridLine7, CustomGridLine8})
        Me.cfxStripChartOther.AxisX.LabelAngle = 45
        Me.cfxStripChartOther.AxisX.LabelsFormat.Decimals = 1
        Me.cfxStripChartOther.AxisX.LabelsFormat.Format = DravoTec.WinForms.AxisFormat.Number
        Me.cfxStripChartOther.AxisX.Max = 30.0R
        Me.cfxStripChartOther.AxisX.Min = 0R
        Me.cfxStripChartOther.AxisX.MinorStep = 0.5R
        Me.cfxStripChartOther.AxisX.Title.Text = "SECONDS"
        Me.cfxStripChartOther.AxisY.Title.Text = ""
        Me.cfxStripChartOther.AxisY.Visible = False
        Me.cfxStripChartOther.AxisY2.Visible = False
        GradientBackground1.ColorFrom = System.Drawing.Color.WhiteSmoke
        GradientBackground1.ColorTo = System.Drawing.Color.Cornsilk
        Me.cfxStripChartOther.Background = GradientBackground1
        Me.cfxStripChartOther.ContextMenus = False
        Me.cfxStripChartOther.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cfxStripChartOther.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cfxStripChartOther.Highlight.Dimmed = False
        Me.cfxStripChartOther.Highlight.Enabled = False
        Me.cfxStripChartOther.Highlight.IgnorePointAttributes = True
        Me.cfxStripChartOther.Highlight.Speed = DravoTec.WinForms.HighlightSpeed.VeryFast
        Me.cfxStripChartOther.LegendBox.Dock = DravoTec.WinForms.DockArea.Top
        Me.cfxStripChartOther.LegendBox.Visible = False
        Me.cfxStripChartOther.Location = New System.Drawing.Point(0, 0)
        Me.cfxStripChartOther.MainPane.Title.Text = ""
        Me.cfxStripChartOther.Name = "cfxStripChartOther"
        Me.cfxStripChartOther.RandomData.Points = 1
        Me.cfxStripChartOther.RandomData.Style = DravoTec.WinForms.RandomDataStyles.Values
        SeriesAttributes7.Line.Width = CType(0, Short)
        SeriesAttributes8.Line.Width = CType(0, Short)
        SeriesAttributes9.Color = System.Drawing.Color.Purple
        SeriesAttributes9.Line.Width = CType(0, Short)
        Me.cfxStripChartOther.Series.AddRange(New DravoTec.WinForms.SeriesAttributes() {SeriesAttributes7, SeriesAttributes8, SeriesAttributes9})
        Me.cfxStripChartOther.Size = New System.Drawing.Size(577, 190)
        Me.cfxStripChartOther.TabIndex = 1
        Me.cfxStripChartOther.Tag = "-1"
        '
        'dxfrmBatchKicks
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 564)
        Me.ControlBox = False
        Me.Controls.Add(Me.SplitContainerControl2)
        Me.Controls.Add(Me.panelContainer1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(800, 580)
        Me.Name = "dxfrmBatchKicks"
        Me.Text = "Mark Fluid Kicks (batch mode)"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.BatchKicksBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BatchKicksDockManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.images24x24, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelContainer1.ResumeLayout(False)
        Me.dpOptions.ResumeLayout(False)
        Me.ControlContainer1.ResumeLayout(False)
        Me.ControlContainer1.PerformLayout()
        CType(Me.ceditAntiAliasing.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcViews, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcViews.ResumeLayout(False)
        CType(Me.ceditViewAveragedData.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceditViewStartKickFilter.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceditViewRawSignal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.dpGrid.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        CType(Me.GridControlBatch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewBatch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.images16x16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.images32x32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.images48x48, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl2.ResumeLayout(False)
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.cfxGraph, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cfxFull, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl3.ResumeLayout(False)
        CType(Me.cfxStripChart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cfxStripChartOther, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BatchKicksBarManager As DevExpress.XtraBars.BarManager
    Friend WithEvents barStatus As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents bbiAccept As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ToolTipController1 As DevExpress.Utils.ToolTipController
    Friend WithEvents images16x16 As DevExpress.Utils.ImageCollection
    Friend WithEvents images24x24 As DevExpress.Utils.ImageCollection
    Friend WithEvents images32x32 As DevExpress.Utils.ImageCollection
    Friend WithEvents images48x48 As DevExpress.Utils.ImageCollection
    Friend WithEvents SplitContainerControl2 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents lcReturnTime As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcKickTime As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcStartTime As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SplitContainerControl3 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents gcViews As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ceditViewAveragedData As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ceditViewStartKickFilter As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ceditViewRawSignal As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents bbiHelp As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BatchKicksDockManager As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents dpGrid As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents dpOptions As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents ControlContainer1 As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents panelContainer1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents cfxFull As DravoTec.WinForms.Chart
    Friend WithEvents cfxStripChart As DravoTec.WinForms.Chart
    Friend WithEvents cfxStripChartOther As DravoTec.WinForms.Chart
    Friend WithEvents cfxGraph As DravoTec.WinForms.Chart
    Friend WithEvents GridControlBatch As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewBatch As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents bsiMenuPanels As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bciOptionsPanel As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bciDataGridPanel As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bsiMenuOptionsPanel As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem3 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiMenuDataGridPanel As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarButtonItem4 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem5 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem6 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bciShowOptionsPanel As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bciHideOptionsPanel As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bciAutoHideOptionsPanel As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bciShowDataGridPanel As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bciHideDataGridPanel As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bciAutoHideDataGridPanel As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents ceditAntiAliasing As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents bbiMovePrevious As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiMoveNext As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSynchronize As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCancel As DevExpress.XtraBars.BarButtonItem
End Class
