<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dxfrmViewShot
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
        Dim AxisSection1 As DravoTec.WinForms.AxisSection = New DravoTec.WinForms.AxisSection()
        Dim SeriesAttributes1 As DravoTec.WinForms.SeriesAttributes = New DravoTec.WinForms.SeriesAttributes()
        Dim SeriesAttributes2 As DravoTec.WinForms.SeriesAttributes = New DravoTec.WinForms.SeriesAttributes()
        Dim SeriesAttributes3 As DravoTec.WinForms.SeriesAttributes = New DravoTec.WinForms.SeriesAttributes()
        Dim SeriesAttributes4 As DravoTec.WinForms.SeriesAttributes = New DravoTec.WinForms.SeriesAttributes()
        Dim SeriesAttributes5 As DravoTec.WinForms.SeriesAttributes = New DravoTec.WinForms.SeriesAttributes()
        Dim CustomGridLine8 As DravoTec.WinForms.CustomGridLine = New DravoTec.WinForms.CustomGridLine()
        Dim CustomGridLine9 As DravoTec.WinForms.CustomGridLine = New DravoTec.WinForms.CustomGridLine()
        Dim CustomGridLine10 As DravoTec.WinForms.CustomGridLine = New DravoTec.WinForms.CustomGridLine()
        Dim CustomGridLine11 As DravoTec.WinForms.CustomGridLine = New DravoTec.WinForms.CustomGridLine()
        Dim CustomGridLine12 As DravoTec.WinForms.CustomGridLine = New DravoTec.WinForms.CustomGridLine()
        Dim CustomGridLine13 As DravoTec.WinForms.CustomGridLine = New DravoTec.WinForms.CustomGridLine()
        Dim CustomGridLine3 As DravoTec.WinForms.CustomGridLine = New DravoTec.WinForms.CustomGridLine()
        Dim CustomGridLine4 As DravoTec.WinForms.CustomGridLine = New DravoTec.WinForms.CustomGridLine()
        Dim CustomGridLine5 As DravoTec.WinForms.CustomGridLine = New DravoTec.WinForms.CustomGridLine()
        Dim CustomGridLine6 As DravoTec.WinForms.CustomGridLine = New DravoTec.WinForms.CustomGridLine()
        Dim CustomGridLine7 As DravoTec.WinForms.CustomGridLine = New DravoTec.WinForms.CustomGridLine()
        Dim CustomGridLine14 As DravoTec.WinForms.CustomGridLine = New DravoTec.WinForms.CustomGridLine()
        Dim CustomGridLine15 As DravoTec.WinForms.CustomGridLine = New DravoTec.WinForms.CustomGridLine()
        Dim AxisSection2 As DravoTec.WinForms.AxisSection = New DravoTec.WinForms.AxisSection()
        Dim SeriesAttributes6 As DravoTec.WinForms.SeriesAttributes = New DravoTec.WinForms.SeriesAttributes()
        Dim SeriesAttributes7 As DravoTec.WinForms.SeriesAttributes = New DravoTec.WinForms.SeriesAttributes()
        Dim SeriesAttributes8 As DravoTec.WinForms.SeriesAttributes = New DravoTec.WinForms.SeriesAttributes()
        Dim SeriesAttributes9 As DravoTec.WinForms.SeriesAttributes = New DravoTec.WinForms.SeriesAttributes()
        Dim SeriesAttributes10 As DravoTec.WinForms.SeriesAttributes = New DravoTec.WinForms.SeriesAttributes()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dxfrmViewShot))
        Me.ViewShotBarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barStatus = New DevExpress.XtraBars.Bar()
        Me.bbiDetectStart = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDetectKick = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAcousticVelocityCount = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiPrint = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiHelp = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCancel = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAccept = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.images16x16 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.images24x24 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.images32x32 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.images48x48 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ToolTipController1 = New DevExpress.Utils.ToolTipController(Me.components)
        Me.SplitContainerControl2 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.lcTotalPeaks = New DevExpress.XtraEditors.LabelControl()
        Me.lcPeakCount = New DevExpress.XtraEditors.LabelControl()
        Me.gcViews = New DevExpress.XtraEditors.GroupControl()
        Me.ceditPeaksOnlyData = New DevExpress.XtraEditors.CheckEdit()
        Me.ceditViewCollarFilter = New DevExpress.XtraEditors.CheckEdit()
        Me.ceditViewAveragedData = New DevExpress.XtraEditors.CheckEdit()
        Me.ceditViewStartKickFilter = New DevExpress.XtraEditors.CheckEdit()
        Me.ceditViewRawSignal = New DevExpress.XtraEditors.CheckEdit()
        Me.lcMarkingMode = New DevExpress.XtraEditors.LabelControl()
        Me.rgMarkingMode = New DevExpress.XtraEditors.RadioGroup()
        Me.lcReturnTime = New DevExpress.XtraEditors.LabelControl()
        Me.lcKickTime = New DevExpress.XtraEditors.LabelControl()
        Me.lcStartTime = New DevExpress.XtraEditors.LabelControl()
        Me.lcRollingCalliperCount = New DevExpress.XtraEditors.LabelControl()
        Me.lcAcousticVelocityCount = New DevExpress.XtraEditors.LabelControl()
        Me.lcTenCollarCount = New DevExpress.XtraEditors.LabelControl()
        Me.lcTenCollarSpacing = New DevExpress.XtraEditors.LabelControl()
        Me.lcEndTenCollars = New DevExpress.XtraEditors.LabelControl()
        Me.lcStartTenCollars = New DevExpress.XtraEditors.LabelControl()
        Me.SplitContainerControl3 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.cfxFull = New DravoTec.WinForms.Chart()
        Me.cfxStripChart = New DravoTec.WinForms.Chart()
        Me.pcZoomFactor = New DevExpress.XtraEditors.PanelControl()
        Me.ztbcZoomFactor = New DevExpress.XtraEditors.ZoomTrackBarControl()
        Me.lcZoomFactor = New DevExpress.XtraEditors.LabelControl()
        CType(Me.ViewShotBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.images16x16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.images24x24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.images32x32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.images48x48, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl2.SuspendLayout()
        CType(Me.gcViews, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcViews.SuspendLayout()
        CType(Me.ceditPeaksOnlyData.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceditViewCollarFilter.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceditViewAveragedData.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceditViewStartKickFilter.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceditViewRawSignal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rgMarkingMode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl3.SuspendLayout()
        CType(Me.cfxFull, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cfxStripChart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pcZoomFactor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pcZoomFactor.SuspendLayout()
        CType(Me.ztbcZoomFactor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ztbcZoomFactor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ViewShotBarManager
        '
        Me.ViewShotBarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.barStatus})
        Me.ViewShotBarManager.DockControls.Add(Me.barDockControlTop)
        Me.ViewShotBarManager.DockControls.Add(Me.barDockControlBottom)
        Me.ViewShotBarManager.DockControls.Add(Me.barDockControlLeft)
        Me.ViewShotBarManager.DockControls.Add(Me.barDockControlRight)
        Me.ViewShotBarManager.Form = Me
        Me.ViewShotBarManager.Images = Me.images16x16
        Me.ViewShotBarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.bbiAccept, Me.bbiCancel, Me.bbiDetectStart, Me.bbiDetectKick, Me.bbiAcousticVelocityCount, Me.bbiPrint, Me.bbiHelp})
        Me.ViewShotBarManager.LargeImages = Me.images24x24
        Me.ViewShotBarManager.MaxItemId = 7
        Me.ViewShotBarManager.StatusBar = Me.barStatus
        '
        'barStatus
        '
        Me.barStatus.BarName = "Status bar"
        Me.barStatus.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.barStatus.DockCol = 0
        Me.barStatus.DockRow = 0
        Me.barStatus.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.barStatus.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiDetectStart), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiDetectKick), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiAcousticVelocityCount), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiPrint), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiHelp), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiCancel), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiAccept)})
        Me.barStatus.OptionsBar.AllowQuickCustomization = False
        Me.barStatus.OptionsBar.DrawDragBorder = False
        Me.barStatus.OptionsBar.UseWholeRow = True
        Me.barStatus.Text = "Status bar"
        '
        'bbiDetectStart
        '
        Me.bbiDetectStart.Caption = "Detect Start-of-Data"
        Me.bbiDetectStart.Hint = "Attempt to detect the Start-of-Data, automatically"
        Me.bbiDetectStart.Id = 2
        Me.bbiDetectStart.ImageIndex = 8
        Me.bbiDetectStart.LargeImageIndex = 8
        Me.bbiDetectStart.Name = "bbiDetectStart"
        Me.bbiDetectStart.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiDetectKick
        '
        Me.bbiDetectKick.Caption = "Detect Fluid Kick"
        Me.bbiDetectKick.Hint = "Attempt to detect the Fluid Kick, automatically"
        Me.bbiDetectKick.Id = 3
        Me.bbiDetectKick.ImageIndex = 9
        Me.bbiDetectKick.LargeImageIndex = 9
        Me.bbiDetectKick.Name = "bbiDetectKick"
        Me.bbiDetectKick.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiAcousticVelocityCount
        '
        Me.bbiAcousticVelocityCount.Caption = "Acoustic Velocity Count..."
        Me.bbiAcousticVelocityCount.Id = 4
        Me.bbiAcousticVelocityCount.ImageIndex = 11
        Me.bbiAcousticVelocityCount.LargeImageIndex = 11
        Me.bbiAcousticVelocityCount.Name = "bbiAcousticVelocityCount"
        Me.bbiAcousticVelocityCount.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiPrint
        '
        Me.bbiPrint.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.bbiPrint.Caption = "Print..."
        Me.bbiPrint.Hint = "Print (preview) the chart"
        Me.bbiPrint.Id = 5
        Me.bbiPrint.ImageIndex = 10
        Me.bbiPrint.LargeImageIndex = 10
        Me.bbiPrint.Name = "bbiPrint"
        Me.bbiPrint.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiHelp
        '
        Me.bbiHelp.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.bbiHelp.Caption = "Help"
        Me.bbiHelp.Hint = "Some helpful tips on using this screen"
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
        Me.bbiCancel.Hint = "Discard changes and leave this screen"
        Me.bbiCancel.Id = 1
        Me.bbiCancel.ImageIndex = 6
        Me.bbiCancel.LargeImageIndex = 6
        Me.bbiCancel.Name = "bbiCancel"
        Me.bbiCancel.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiAccept
        '
        Me.bbiAccept.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.bbiAccept.Caption = "Accept"
        Me.bbiAccept.Hint = "Accept changes and continue"
        Me.bbiAccept.Id = 0
        Me.bbiAccept.ImageIndex = 7
        Me.bbiAccept.LargeImageIndex = 7
        Me.bbiAccept.Name = "bbiAccept"
        Me.bbiAccept.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'barDockControlTop
        '
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlTop.Size = New System.Drawing.Size(964, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 706)
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlBottom.Size = New System.Drawing.Size(964, 30)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 706)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(964, 0)
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 706)
        '
        'images16x16
        '
        Me.images16x16.ImageStream = CType(resources.GetObject("images16x16.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        '
        'images24x24
        '
        Me.images24x24.ImageSize = New System.Drawing.Size(24, 24)
        Me.images24x24.ImageStream = CType(resources.GetObject("images24x24.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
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
        Me.SplitContainerControl2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.SplitContainerControl2.Name = "SplitContainerControl2"
        '
        'SplitContainerControl2.Panel1
        '
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.lcTotalPeaks)
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.lcPeakCount)
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.gcViews)
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.lcMarkingMode)
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.rgMarkingMode)
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.lcReturnTime)
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.lcKickTime)
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.lcStartTime)
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.lcRollingCalliperCount)
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.lcAcousticVelocityCount)
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.lcTenCollarCount)
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.lcTenCollarSpacing)
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.lcEndTenCollars)
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.lcStartTenCollars)
        '
        'SplitContainerControl2.Panel2
        '
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.SplitContainerControl3)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.pcZoomFactor)
        Me.SplitContainerControl2.Size = New System.Drawing.Size(964, 706)
        Me.SplitContainerControl2.SplitterPosition = 136
        Me.SplitContainerControl2.TabIndex = 4
        Me.SplitContainerControl2.Text = "SplitContainerControl2"
        '
        'lcTotalPeaks
        '
        Me.lcTotalPeaks.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lcTotalPeaks.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lcTotalPeaks.Appearance.ForeColor = System.Drawing.Color.Red
        Me.lcTotalPeaks.Appearance.Options.UseFont = True
        Me.lcTotalPeaks.Appearance.Options.UseForeColor = True
        Me.lcTotalPeaks.Appearance.Options.UseTextOptions = True
        Me.lcTotalPeaks.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lcTotalPeaks.AutoEllipsis = True
        Me.lcTotalPeaks.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lcTotalPeaks.Location = New System.Drawing.Point(561, 12)
        Me.lcTotalPeaks.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.lcTotalPeaks.Name = "lcTotalPeaks"
        Me.lcTotalPeaks.Size = New System.Drawing.Size(0, 19)
        Me.lcTotalPeaks.TabIndex = 6
        Me.lcTotalPeaks.Text = "# of Peaks = "
        Me.lcTotalPeaks.Visible = False
        '
        'lcPeakCount
        '
        Me.lcPeakCount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lcPeakCount.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lcPeakCount.Appearance.ForeColor = System.Drawing.Color.Red
        Me.lcPeakCount.Appearance.Options.UseFont = True
        Me.lcPeakCount.Appearance.Options.UseForeColor = True
        Me.lcPeakCount.Appearance.Options.UseTextOptions = True
        Me.lcPeakCount.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lcPeakCount.AutoEllipsis = True
        Me.lcPeakCount.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lcPeakCount.Location = New System.Drawing.Point(561, 96)
        Me.lcPeakCount.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.lcPeakCount.Name = "lcPeakCount"
        Me.lcPeakCount.Size = New System.Drawing.Size(0, 19)
        Me.lcPeakCount.TabIndex = 6
        Me.lcPeakCount.Text = "Peak-Based Count = "
        Me.lcPeakCount.Visible = False
        '
        'gcViews
        '
        Me.gcViews.Controls.Add(Me.ceditPeaksOnlyData)
        Me.gcViews.Controls.Add(Me.ceditViewCollarFilter)
        Me.gcViews.Controls.Add(Me.ceditViewAveragedData)
        Me.gcViews.Controls.Add(Me.ceditViewStartKickFilter)
        Me.gcViews.Controls.Add(Me.ceditViewRawSignal)
        Me.gcViews.Location = New System.Drawing.Point(14, 4)
        Me.gcViews.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gcViews.Name = "gcViews"
        Me.gcViews.Size = New System.Drawing.Size(163, 164)
        Me.gcViews.TabIndex = 0
        Me.gcViews.Text = "Chart Views"
        '
        'ceditPeaksOnlyData
        '
        Me.ceditPeaksOnlyData.Location = New System.Drawing.Point(20, 133)
        Me.ceditPeaksOnlyData.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ceditPeaksOnlyData.Name = "ceditPeaksOnlyData"
        Me.ceditPeaksOnlyData.Properties.Caption = "Peaks Only"
        Me.ceditPeaksOnlyData.Size = New System.Drawing.Size(138, 21)
        Me.ceditPeaksOnlyData.TabIndex = 4
        '
        'ceditViewCollarFilter
        '
        Me.ceditViewCollarFilter.Location = New System.Drawing.Point(20, 107)
        Me.ceditViewCollarFilter.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ceditViewCollarFilter.Name = "ceditViewCollarFilter"
        Me.ceditViewCollarFilter.Properties.Caption = "Collar Filtered Data"
        Me.ceditViewCollarFilter.Size = New System.Drawing.Size(138, 21)
        Me.ceditViewCollarFilter.TabIndex = 3
        '
        'ceditViewAveragedData
        '
        Me.ceditViewAveragedData.Location = New System.Drawing.Point(20, 81)
        Me.ceditViewAveragedData.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ceditViewAveragedData.Name = "ceditViewAveragedData"
        Me.ceditViewAveragedData.Properties.Caption = "Auto-Gained Data"
        Me.ceditViewAveragedData.Size = New System.Drawing.Size(138, 21)
        Me.ceditViewAveragedData.TabIndex = 2
        '
        'ceditViewStartKickFilter
        '
        Me.ceditViewStartKickFilter.EditValue = True
        Me.ceditViewStartKickFilter.Location = New System.Drawing.Point(20, 55)
        Me.ceditViewStartKickFilter.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ceditViewStartKickFilter.Name = "ceditViewStartKickFilter"
        Me.ceditViewStartKickFilter.Properties.Caption = "Start-Kick Trace"
        Me.ceditViewStartKickFilter.Size = New System.Drawing.Size(138, 21)
        Me.ceditViewStartKickFilter.TabIndex = 1
        '
        'ceditViewRawSignal
        '
        Me.ceditViewRawSignal.EditValue = True
        Me.ceditViewRawSignal.Location = New System.Drawing.Point(20, 30)
        Me.ceditViewRawSignal.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ceditViewRawSignal.Name = "ceditViewRawSignal"
        Me.ceditViewRawSignal.Properties.Caption = "Raw Signal"
        Me.ceditViewRawSignal.Size = New System.Drawing.Size(138, 21)
        Me.ceditViewRawSignal.TabIndex = 0
        '
        'lcMarkingMode
        '
        Me.lcMarkingMode.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lcMarkingMode.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lcMarkingMode.Appearance.Options.UseBackColor = True
        Me.lcMarkingMode.Appearance.Options.UseFont = True
        Me.lcMarkingMode.Appearance.Options.UseTextOptions = True
        Me.lcMarkingMode.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.lcMarkingMode.AutoEllipsis = True
        Me.lcMarkingMode.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lcMarkingMode.Location = New System.Drawing.Point(398, 15)
        Me.lcMarkingMode.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.lcMarkingMode.Name = "lcMarkingMode"
        Me.lcMarkingMode.Size = New System.Drawing.Size(103, 17)
        Me.lcMarkingMode.TabIndex = 2
        Me.lcMarkingMode.Text = "lcMarkingMode"
        '
        'rgMarkingMode
        '
        Me.rgMarkingMode.EditValue = ""
        Me.rgMarkingMode.Location = New System.Drawing.Point(184, 4)
        Me.rgMarkingMode.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.rgMarkingMode.Name = "rgMarkingMode"
        Me.rgMarkingMode.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.rgMarkingMode.Properties.Appearance.Options.UseBackColor = True
        Me.rgMarkingMode.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(CType("Marking Mode = None", Object), "None"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType("Marking Mode = Pick Data Start", Object), "Pick Data Start"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType("Marking Mode = Pick Fluid Kick", Object), "Pick Fluid Kick"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType("Marking Mode = Pick Start of 10-Collar Spaces", Object), "Pick Start of 10-Collar Spaces"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType("Marking Mode = Pick End of 10-Collar Spaces", Object), "Pick End of 10-Collar Spaces"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType("Marking Mode = Untethered", Object), "Untethered")})
        Me.rgMarkingMode.Size = New System.Drawing.Size(206, 164)
        Me.rgMarkingMode.TabIndex = 1
        '
        'lcReturnTime
        '
        Me.lcReturnTime.Appearance.Options.UseTextOptions = True
        Me.lcReturnTime.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.lcReturnTime.AutoEllipsis = True
        Me.lcReturnTime.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lcReturnTime.Location = New System.Drawing.Point(398, 140)
        Me.lcReturnTime.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lcReturnTime.Name = "lcReturnTime"
        Me.lcReturnTime.Size = New System.Drawing.Size(76, 16)
        Me.lcReturnTime.TabIndex = 5
        Me.lcReturnTime.Text = "lcReturnTime"
        '
        'lcKickTime
        '
        Me.lcKickTime.Appearance.Options.UseTextOptions = True
        Me.lcKickTime.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.lcKickTime.AutoEllipsis = True
        Me.lcKickTime.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lcKickTime.Location = New System.Drawing.Point(398, 98)
        Me.lcKickTime.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lcKickTime.Name = "lcKickTime"
        Me.lcKickTime.Size = New System.Drawing.Size(60, 16)
        Me.lcKickTime.TabIndex = 4
        Me.lcKickTime.Text = "lcKickTime"
        '
        'lcStartTime
        '
        Me.lcStartTime.Appearance.Options.UseTextOptions = True
        Me.lcStartTime.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.lcStartTime.AutoEllipsis = True
        Me.lcStartTime.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lcStartTime.Location = New System.Drawing.Point(398, 57)
        Me.lcStartTime.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lcStartTime.Name = "lcStartTime"
        Me.lcStartTime.Size = New System.Drawing.Size(66, 16)
        Me.lcStartTime.TabIndex = 3
        Me.lcStartTime.Text = "lcStartTime"
        '
        'lcRollingCalliperCount
        '
        Me.lcRollingCalliperCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lcRollingCalliperCount.Appearance.Options.UseTextOptions = True
        Me.lcRollingCalliperCount.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lcRollingCalliperCount.AutoEllipsis = True
        Me.lcRollingCalliperCount.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lcRollingCalliperCount.Location = New System.Drawing.Point(432, 138)
        Me.lcRollingCalliperCount.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lcRollingCalliperCount.Name = "lcRollingCalliperCount"
        Me.lcRollingCalliperCount.Size = New System.Drawing.Size(223, 16)
        Me.lcRollingCalliperCount.TabIndex = 9
        Me.lcRollingCalliperCount.Text = "lcRollingCalliperCount"
        '
        'lcAcousticVelocityCount
        '
        Me.lcAcousticVelocityCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lcAcousticVelocityCount.Appearance.Options.UseTextOptions = True
        Me.lcAcousticVelocityCount.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lcAcousticVelocityCount.AutoEllipsis = True
        Me.lcAcousticVelocityCount.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lcAcousticVelocityCount.Location = New System.Drawing.Point(432, 113)
        Me.lcAcousticVelocityCount.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lcAcousticVelocityCount.Name = "lcAcousticVelocityCount"
        Me.lcAcousticVelocityCount.Size = New System.Drawing.Size(223, 16)
        Me.lcAcousticVelocityCount.TabIndex = 9
        Me.lcAcousticVelocityCount.Text = "lcAcousticVelocityCount"
        '
        'lcTenCollarCount
        '
        Me.lcTenCollarCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lcTenCollarCount.Appearance.Options.UseTextOptions = True
        Me.lcTenCollarCount.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lcTenCollarCount.AutoEllipsis = True
        Me.lcTenCollarCount.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lcTenCollarCount.Location = New System.Drawing.Point(432, 89)
        Me.lcTenCollarCount.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lcTenCollarCount.Name = "lcTenCollarCount"
        Me.lcTenCollarCount.Size = New System.Drawing.Size(223, 16)
        Me.lcTenCollarCount.TabIndex = 9
        Me.lcTenCollarCount.Text = "lcTenCollarCount"
        '
        'lcTenCollarSpacing
        '
        Me.lcTenCollarSpacing.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lcTenCollarSpacing.Appearance.Options.UseTextOptions = True
        Me.lcTenCollarSpacing.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lcTenCollarSpacing.AutoEllipsis = True
        Me.lcTenCollarSpacing.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lcTenCollarSpacing.Location = New System.Drawing.Point(432, 64)
        Me.lcTenCollarSpacing.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lcTenCollarSpacing.Name = "lcTenCollarSpacing"
        Me.lcTenCollarSpacing.Size = New System.Drawing.Size(223, 16)
        Me.lcTenCollarSpacing.TabIndex = 8
        Me.lcTenCollarSpacing.Text = "lcTenCollarSpacing"
        '
        'lcEndTenCollars
        '
        Me.lcEndTenCollars.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lcEndTenCollars.Appearance.Options.UseTextOptions = True
        Me.lcEndTenCollars.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lcEndTenCollars.AutoEllipsis = True
        Me.lcEndTenCollars.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lcEndTenCollars.Location = New System.Drawing.Point(432, 39)
        Me.lcEndTenCollars.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lcEndTenCollars.Name = "lcEndTenCollars"
        Me.lcEndTenCollars.Size = New System.Drawing.Size(223, 16)
        Me.lcEndTenCollars.TabIndex = 7
        Me.lcEndTenCollars.Text = "lcEndTenCollars"
        '
        'lcStartTenCollars
        '
        Me.lcStartTenCollars.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lcStartTenCollars.Appearance.Options.UseTextOptions = True
        Me.lcStartTenCollars.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lcStartTenCollars.AutoEllipsis = True
        Me.lcStartTenCollars.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lcStartTenCollars.Location = New System.Drawing.Point(432, 15)
        Me.lcStartTenCollars.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lcStartTenCollars.Name = "lcStartTenCollars"
        Me.lcStartTenCollars.Size = New System.Drawing.Size(223, 16)
        Me.lcStartTenCollars.TabIndex = 6
        Me.lcStartTenCollars.Text = "lcStartTenCollars"
        '
        'SplitContainerControl3
        '
        Me.SplitContainerControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl3.Horizontal = False
        Me.SplitContainerControl3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.SplitContainerControl3.Name = "SplitContainerControl3"
        '
        'SplitContainerControl3.Panel1
        '
        Me.SplitContainerControl3.Panel1.Controls.Add(Me.cfxFull)
        Me.SplitContainerControl3.Panel1.Text = "Panel1"
        '
        'SplitContainerControl3.Panel2
        '
        Me.SplitContainerControl3.Panel2.Controls.Add(Me.cfxStripChart)
        Me.SplitContainerControl3.Panel2.Text = "Panel2"
        Me.SplitContainerControl3.Size = New System.Drawing.Size(964, 534)
        Me.SplitContainerControl3.SplitterPosition = 155
        Me.SplitContainerControl3.TabIndex = 1
        Me.SplitContainerControl3.Text = "SplitContainerControl3"
        '
        'cfxFull
        '
        Me.cfxFull.AllSeries.MarkerShape = DravoTec.WinForms.MarkerShape.None
        CustomGridLine1.Alignment = System.Drawing.StringAlignment.Far
        CustomGridLine1.Color = System.Drawing.Color.Green
        CustomGridLine1.LineAlignment = System.Drawing.StringAlignment.Far
        CustomGridLine1.Text = "Data Start"
        CustomGridLine1.Value = 1.0R
        CustomGridLine1.Width = 3
        CustomGridLine2.Color = System.Drawing.Color.Red
        CustomGridLine2.Text = "Fluid Kick"
        CustomGridLine2.Value = 6.0R
        CustomGridLine2.Width = 3
        Me.cfxFull.AxisX.CustomGridLines.AddRange(New DravoTec.WinForms.CustomGridLine() {CustomGridLine1, CustomGridLine2})
        Me.cfxFull.AxisX.LabelAngle = CType(45, Short)
        Me.cfxFull.AxisX.LabelsFormat.Format = DravoTec.WinForms.AxisFormat.Number
        Me.cfxFull.AxisX.Max = 30.0R
        Me.cfxFull.AxisX.Min = 0.0R
        AxisSection1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        AxisSection1.From = 2.5R
        AxisSection1.Text = "10-Collar Spacing"
        AxisSection1.To = 3.9R
        Me.cfxFull.AxisX.Sections.AddRange(New DravoTec.WinForms.AxisSection() {AxisSection1})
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
        Me.cfxFull.Highlight.Speed = DravoTec.WinForms.HighlightSpeed.Fast
        Me.cfxFull.LegendBox.Visible = False
        Me.cfxFull.Location = New System.Drawing.Point(0, 0)
        Me.cfxFull.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cfxFull.Name = "cfxFull"
        Me.cfxFull.RandomData.Series = 5
        Me.cfxFull.RandomData.Style = DravoTec.WinForms.RandomDataStyles.Sinus
        SeriesAttributes1.Line.Width = CType(0, Short)
        SeriesAttributes2.Line.Width = CType(0, Short)
        SeriesAttributes3.Color = System.Drawing.Color.Purple
        SeriesAttributes3.Line.Width = CType(0, Short)
        SeriesAttributes4.Line.Width = CType(0, Short)
        SeriesAttributes5.Line.Style = System.Drawing.Drawing2D.DashStyle.Dot
        Me.cfxFull.Series.AddRange(New DravoTec.WinForms.SeriesAttributes() {SeriesAttributes1, SeriesAttributes2, SeriesAttributes3, SeriesAttributes4, SeriesAttributes5})
        Me.cfxFull.Size = New System.Drawing.Size(964, 155)
        Me.cfxFull.TabIndex = 0
        '
        'cfxStripChart
        '
        Me.cfxStripChart.AllSeries.MarkerShape = DravoTec.WinForms.MarkerShape.None
        Me.cfxStripChart.AxisX.AutoScroll = True
        CustomGridLine8.Alignment = System.Drawing.StringAlignment.Far
        CustomGridLine8.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        CustomGridLine8.LineAlignment = System.Drawing.StringAlignment.Far
        CustomGridLine8.Text = "Data Start"
        CustomGridLine8.Value = 1.0R
        CustomGridLine8.Width = 3
        CustomGridLine9.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        CustomGridLine9.Text = "Fluid Kick"
        CustomGridLine9.Value = 6.0R
        CustomGridLine9.Width = 3
        CustomGridLine10.Alignment = System.Drawing.StringAlignment.Far
        CustomGridLine10.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        CustomGridLine10.Style = System.Drawing.Drawing2D.DashStyle.Dot
        CustomGridLine10.Text = "0"
        CustomGridLine10.TextColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        CustomGridLine10.Value = 1.0R
        CustomGridLine11.Alignment = System.Drawing.StringAlignment.Far
        CustomGridLine11.Color = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        CustomGridLine11.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        CustomGridLine11.Font = New System.Drawing.Font("Tahoma", 8.25!)
        CustomGridLine11.Text = "1"
        CustomGridLine11.TextColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        CustomGridLine12.Alignment = System.Drawing.StringAlignment.Far
        CustomGridLine12.Color = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        CustomGridLine12.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        CustomGridLine12.Font = New System.Drawing.Font("Tahoma", 8.25!)
        CustomGridLine12.Text = "2"
        CustomGridLine12.TextColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        CustomGridLine13.Alignment = System.Drawing.StringAlignment.Far
        CustomGridLine13.Color = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        CustomGridLine13.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        CustomGridLine13.Font = New System.Drawing.Font("Tahoma", 8.25!)
        CustomGridLine13.Text = "3"
        CustomGridLine13.TextColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        CustomGridLine3.Alignment = System.Drawing.StringAlignment.Far
        CustomGridLine3.Color = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        CustomGridLine3.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        CustomGridLine3.Font = New System.Drawing.Font("Tahoma", 8.25!)
        CustomGridLine3.Text = "4"
        CustomGridLine3.TextColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        CustomGridLine4.Alignment = System.Drawing.StringAlignment.Far
        CustomGridLine4.Color = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        CustomGridLine4.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        CustomGridLine4.Font = New System.Drawing.Font("Tahoma", 8.25!)
        CustomGridLine4.Text = "5"
        CustomGridLine4.TextColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        CustomGridLine5.Alignment = System.Drawing.StringAlignment.Far
        CustomGridLine5.Color = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        CustomGridLine5.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        CustomGridLine5.Font = New System.Drawing.Font("Tahoma", 8.25!)
        CustomGridLine5.Text = "6"
        CustomGridLine5.TextColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        CustomGridLine6.Alignment = System.Drawing.StringAlignment.Far
        CustomGridLine6.Color = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        CustomGridLine6.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        CustomGridLine6.Font = New System.Drawing.Font("Tahoma", 8.25!)
        CustomGridLine6.Text = "7"
        CustomGridLine6.TextColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        CustomGridLine7.Alignment = System.Drawing.StringAlignment.Far
        CustomGridLine7.Color = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        CustomGridLine7.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        CustomGridLine7.Font = New System.Drawing.Font("Tahoma", 8.25!)
        CustomGridLine7.Text = "8"
        CustomGridLine7.TextColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        CustomGridLine14.Alignment = System.Drawing.StringAlignment.Far
        CustomGridLine14.Color = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        CustomGridLine14.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        CustomGridLine14.Font = New System.Drawing.Font("Tahoma", 8.25!)
        CustomGridLine14.Text = "9"
        CustomGridLine14.TextColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        CustomGridLine15.Alignment = System.Drawing.StringAlignment.Far
        CustomGridLine15.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        CustomGridLine15.Text = "10"
        CustomGridLine15.TextColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        CustomGridLine15.Value = 2.0R
        Me.cfxStripChart.AxisX.CustomGridLines.AddRange(New DravoTec.WinForms.CustomGridLine() {CustomGridLine8, CustomGridLine9, CustomGridLine10, CustomGridLine11, CustomGridLine12, CustomGridLine13, CustomGridLine3, CustomGridLine4, CustomGridLine5, CustomGridLine6, CustomGridLine7, CustomGridLine14, CustomGridLine15})
        Me.cfxStripChart.AxisX.LabelAngle = CType(45, Short)
        Me.cfxStripChart.AxisX.LabelsFormat.Decimals = 1
        Me.cfxStripChart.AxisX.LabelsFormat.Format = DravoTec.WinForms.AxisFormat.Number
        Me.cfxStripChart.AxisX.Max = 30.0R
        Me.cfxStripChart.AxisX.Min = 0.0R
        Me.cfxStripChart.AxisX.MinorStep = 0.5R
        AxisSection2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        AxisSection2.From = 2.5R
        AxisSection2.Text = "10-Collar Spacing"
        AxisSection2.To = 3.9R
        Me.cfxStripChart.AxisX.Sections.AddRange(New DravoTec.WinForms.AxisSection() {AxisSection2})
        Me.cfxStripChart.AxisX.Title.Text = "SECONDS"
        Me.cfxStripChart.AxisY.Title.Text = ""
        Me.cfxStripChart.AxisY2.Visible = False
        Me.cfxStripChart.ContextMenus = False
        Me.cfxStripChart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cfxStripChart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cfxStripChart.Highlight.Dimmed = False
        Me.cfxStripChart.Highlight.Enabled = False
        Me.cfxStripChart.Highlight.IgnorePointAttributes = True
        Me.cfxStripChart.Highlight.Speed = DravoTec.WinForms.HighlightSpeed.Fast
        Me.cfxStripChart.LegendBox.Dock = DravoTec.WinForms.DockArea.Top
        Me.cfxStripChart.LegendBox.Visible = False
        Me.cfxStripChart.Location = New System.Drawing.Point(0, 0)
        Me.cfxStripChart.MainPane.Title.Text = ""
        Me.cfxStripChart.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cfxStripChart.Name = "cfxStripChart"
        Me.cfxStripChart.RandomData.Series = 5
        Me.cfxStripChart.RandomData.Style = DravoTec.WinForms.RandomDataStyles.Sinus
        SeriesAttributes6.Line.Width = CType(0, Short)
        SeriesAttributes7.Line.Width = CType(0, Short)
        SeriesAttributes8.Color = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        SeriesAttributes8.Line.Width = CType(0, Short)
        SeriesAttributes8.MarkerSize = CType(3, Short)
        SeriesAttributes8.MarkerStep = CType(1, Short)
        SeriesAttributes9.Line.Width = CType(0, Short)
        SeriesAttributes10.Line.Style = System.Drawing.Drawing2D.DashStyle.Dot
        Me.cfxStripChart.Series.AddRange(New DravoTec.WinForms.SeriesAttributes() {SeriesAttributes6, SeriesAttributes7, SeriesAttributes8, SeriesAttributes9, SeriesAttributes10})
        Me.cfxStripChart.Size = New System.Drawing.Size(964, 373)
        Me.cfxStripChart.TabIndex = 0
        '
        'pcZoomFactor
        '
        Me.pcZoomFactor.Controls.Add(Me.ztbcZoomFactor)
        Me.pcZoomFactor.Controls.Add(Me.lcZoomFactor)
        Me.pcZoomFactor.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pcZoomFactor.Location = New System.Drawing.Point(0, 534)
        Me.pcZoomFactor.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pcZoomFactor.Name = "pcZoomFactor"
        Me.pcZoomFactor.Size = New System.Drawing.Size(964, 30)
        Me.pcZoomFactor.TabIndex = 0
        '
        'ztbcZoomFactor
        '
        Me.ztbcZoomFactor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ztbcZoomFactor.EditValue = 1
        Me.ztbcZoomFactor.Location = New System.Drawing.Point(2, 2)
        Me.ztbcZoomFactor.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ztbcZoomFactor.Name = "ztbcZoomFactor"
        Me.ztbcZoomFactor.Properties.Maximum = 100
        Me.ztbcZoomFactor.Properties.Minimum = 1
        Me.ztbcZoomFactor.Properties.ScrollThumbStyle = DevExpress.XtraEditors.Repository.ScrollThumbStyle.Rectangle
        Me.ztbcZoomFactor.Size = New System.Drawing.Size(925, 26)
        Me.ztbcZoomFactor.TabIndex = 0
        Me.ztbcZoomFactor.Value = 1
        '
        'lcZoomFactor
        '
        Me.lcZoomFactor.Appearance.Options.UseTextOptions = True
        Me.lcZoomFactor.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lcZoomFactor.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.lcZoomFactor.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lcZoomFactor.Dock = System.Windows.Forms.DockStyle.Right
        Me.lcZoomFactor.Location = New System.Drawing.Point(927, 2)
        Me.lcZoomFactor.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lcZoomFactor.Name = "lcZoomFactor"
        Me.lcZoomFactor.Size = New System.Drawing.Size(35, 26)
        Me.lcZoomFactor.TabIndex = 1
        Me.lcZoomFactor.Text = "x 1"
        '
        'dxfrmViewShot
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(964, 736)
        Me.ControlBox = False
        Me.Controls.Add(Me.SplitContainerControl2)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MinimumSize = New System.Drawing.Size(800, 580)
        Me.Name = "dxfrmViewShot"
        Me.Text = "dxfrmViewShot"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.ViewShotBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.images16x16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.images24x24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.images32x32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.images48x48, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl2.ResumeLayout(False)
        CType(Me.gcViews, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcViews.ResumeLayout(False)
        CType(Me.ceditPeaksOnlyData.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceditViewCollarFilter.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceditViewAveragedData.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceditViewStartKickFilter.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceditViewRawSignal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rgMarkingMode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl3.ResumeLayout(False)
        CType(Me.cfxFull, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cfxStripChart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pcZoomFactor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pcZoomFactor.ResumeLayout(False)
        Me.pcZoomFactor.PerformLayout()
        CType(Me.ztbcZoomFactor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ztbcZoomFactor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ViewShotBarManager As DevExpress.XtraBars.BarManager
    Friend WithEvents barStatus As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents bbiCancel As DevExpress.XtraBars.BarButtonItem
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
    Friend WithEvents lcTenCollarCount As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcTenCollarSpacing As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcEndTenCollars As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcStartTenCollars As DevExpress.XtraEditors.LabelControl
    Friend WithEvents pcZoomFactor As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lcZoomFactor As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ztbcZoomFactor As DevExpress.XtraEditors.ZoomTrackBarControl
    Friend WithEvents rgMarkingMode As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents lcMarkingMode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents gcViews As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ceditViewCollarFilter As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ceditViewAveragedData As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ceditViewStartKickFilter As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ceditViewRawSignal As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents bbiDetectStart As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDetectKick As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAcousticVelocityCount As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPrint As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ceditPeaksOnlyData As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lcTotalPeaks As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcPeakCount As DevExpress.XtraEditors.LabelControl
    Friend WithEvents bbiHelp As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents lcRollingCalliperCount As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcAcousticVelocityCount As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SplitContainerControl3 As DevExpress.XtraEditors.SplitContainerControl
    Private WithEvents cfxFull As DravoTec.WinForms.Chart
    Private WithEvents cfxStripChart As DravoTec.WinForms.Chart
End Class
