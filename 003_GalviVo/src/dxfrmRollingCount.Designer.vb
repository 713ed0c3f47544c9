Partial Class dxfrmRollingCount
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dxfrmRollingCount))
        Dim CustomGridLine11 As DravoTec.WinForms.CustomGridLine = New DravoTec.WinForms.CustomGridLine
        Dim CustomGridLine19 As DravoTec.WinForms.CustomGridLine = New DravoTec.WinForms.CustomGridLine
        Dim CustomGridLine22 As DravoTec.WinForms.CustomGridLine = New DravoTec.WinForms.CustomGridLine
        Dim CustomGridLine23 As DravoTec.WinForms.CustomGridLine = New DravoTec.WinForms.CustomGridLine
        Dim CustomGridLine24 As DravoTec.WinForms.CustomGridLine = New DravoTec.WinForms.CustomGridLine
        Dim CustomGridLine25 As DravoTec.WinForms.CustomGridLine = New DravoTec.WinForms.CustomGridLine
        Dim CustomGridLine26 As DravoTec.WinForms.CustomGridLine = New DravoTec.WinForms.CustomGridLine
        Dim CustomGridLine27 As DravoTec.WinForms.CustomGridLine = New DravoTec.WinForms.CustomGridLine
        Dim CustomGridLine28 As DravoTec.WinForms.CustomGridLine = New DravoTec.WinForms.CustomGridLine
        Dim CustomGridLine1 As DravoTec.WinForms.CustomGridLine = New DravoTec.WinForms.CustomGridLine
        Dim CustomGridLine2 As DravoTec.WinForms.CustomGridLine = New DravoTec.WinForms.CustomGridLine
        Dim CustomGridLine3 As DravoTec.WinForms.CustomGridLine = New DravoTec.WinForms.CustomGridLine
        Dim CustomGridLine4 As DravoTec.WinForms.CustomGridLine = New DravoTec.WinForms.CustomGridLine
        Dim AxisSection3 As DravoTec.WinForms.AxisSection = New DravoTec.WinForms.AxisSection
        Dim SeriesAttributes13 As DravoTec.WinForms.SeriesAttributes = New DravoTec.WinForms.SeriesAttributes
        Dim SeriesAttributes14 As DravoTec.WinForms.SeriesAttributes = New DravoTec.WinForms.SeriesAttributes
        Dim SeriesAttributes15 As DravoTec.WinForms.SeriesAttributes = New DravoTec.WinForms.SeriesAttributes
        Me.ViewShotBarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barStatus = New DevExpress.XtraBars.Bar
        Me.bbiPrevious = New DevExpress.XtraBars.BarButtonItem
        Me.bbiNext = New DevExpress.XtraBars.BarButtonItem
        Me.bbiAdd = New DevExpress.XtraBars.BarButtonItem
        Me.bbiRemove = New DevExpress.XtraBars.BarButtonItem
        Me.bbiFlipForward = New DevExpress.XtraBars.BarButtonItem
        Me.bbiClonePrevious = New DevExpress.XtraBars.BarButtonItem
        Me.bbiCloneNext = New DevExpress.XtraBars.BarButtonItem
        Me.bbiCloneOther = New DevExpress.XtraBars.BarButtonItem
        Me.bbiPrint = New DevExpress.XtraBars.BarButtonItem
        Me.bbiHelp = New DevExpress.XtraBars.BarButtonItem
        Me.bbiCancel = New DevExpress.XtraBars.BarButtonItem
        Me.bbiAccept = New DevExpress.XtraBars.BarButtonItem
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.images16x16 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.images24x24 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.RepositoryItemColorEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemColorEdit
        Me.images32x32 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.images48x48 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ToolTipController1 = New DevExpress.Utils.ToolTipController(Me.components)
        Me.SplitContainerControl2 = New DevExpress.XtraEditors.SplitContainerControl
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl
        Me.sbtnHighlightColours = New DevExpress.XtraEditors.SimpleButton
        Me.gcOtherCounts = New DevExpress.XtraEditors.GroupControl
        Me.lcManuallyEnteredCount = New DevExpress.XtraEditors.LabelControl
        Me.lcAcousticVelocityCount = New DevExpress.XtraEditors.LabelControl
        Me.lcTenCollarCount = New DevExpress.XtraEditors.LabelControl
        Me.gcSnap = New DevExpress.XtraEditors.GroupControl
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.seditSnapToleranceCollars = New DevExpress.XtraEditors.SpinEdit
        Me.ceditSnapToPeaks = New DevExpress.XtraEditors.CheckEdit
        Me.pic = New System.Windows.Forms.PictureBox
        Me.gcViews = New DevExpress.XtraEditors.GroupControl
        Me.ceditPeaksOnlyData = New DevExpress.XtraEditors.CheckEdit
        Me.ceditViewCollarFilter = New DevExpress.XtraEditors.CheckEdit
        Me.ceditViewAveragedData = New DevExpress.XtraEditors.CheckEdit
        Me.lcRollingCalliperCount = New DevExpress.XtraEditors.LabelControl
        Me.GridControlSpacings = New DevExpress.XtraGrid.GridControl
        Me.GridViewSpacings = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.cfxStripChart = New DravoTec.WinForms.Chart
        Me.pcZoomFactor = New DevExpress.XtraEditors.PanelControl
        Me.ztbcZoomFactor = New DevExpress.XtraEditors.ZoomTrackBarControl
        Me.lcZoomFactor = New DevExpress.XtraEditors.LabelControl
        CType(Me.ViewShotBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.images16x16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.images24x24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemColorEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.images32x32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.images48x48, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl2.SuspendLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.gcOtherCounts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcOtherCounts.SuspendLayout()
        CType(Me.gcSnap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcSnap.SuspendLayout()
        CType(Me.seditSnapToleranceCollars.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceditSnapToPeaks.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcViews, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcViews.SuspendLayout()
        CType(Me.ceditPeaksOnlyData.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceditViewCollarFilter.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceditViewAveragedData.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControlSpacings, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewSpacings, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.ViewShotBarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.bbiAccept, Me.bbiCancel, Me.bbiHelp, Me.bbiPrevious, Me.bbiNext, Me.bbiAdd, Me.bbiRemove, Me.bbiPrint, Me.bbiFlipForward, Me.bbiClonePrevious, Me.bbiCloneNext, Me.bbiCloneOther})
        Me.ViewShotBarManager.LargeImages = Me.images24x24
        Me.ViewShotBarManager.MaxItemId = 17
        Me.ViewShotBarManager.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemColorEdit1})
        Me.ViewShotBarManager.StatusBar = Me.barStatus
        '
        'barStatus
        '
        Me.barStatus.BarName = "Status bar"
        Me.barStatus.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.barStatus.DockCol = 0
        Me.barStatus.DockRow = 0
        Me.barStatus.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.barStatus.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiPrevious), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiNext), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiAdd), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiRemove), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiFlipForward), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiClonePrevious, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiCloneNext), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiCloneOther), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiPrint, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiHelp, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiCancel, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiAccept)})
        Me.barStatus.OptionsBar.AllowQuickCustomization = False
        Me.barStatus.OptionsBar.DrawDragBorder = False
        Me.barStatus.OptionsBar.UseWholeRow = True
        Me.barStatus.Text = "Status bar"
        '
        'bbiPrevious
        '
        Me.bbiPrevious.Caption = "Previous"
        Me.bbiPrevious.Hint = "Switch to the previous set of spacings"
        Me.bbiPrevious.Id = 7
        Me.bbiPrevious.ImageIndex = 17
        Me.bbiPrevious.LargeImageIndex = 17
        Me.bbiPrevious.Name = "bbiPrevious"
        Me.bbiPrevious.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiNext
        '
        Me.bbiNext.Caption = "Next"
        Me.bbiNext.Hint = "Switch to the next set of spacings"
        Me.bbiNext.Id = 8
        Me.bbiNext.ImageIndex = 16
        Me.bbiNext.LargeImageIndex = 16
        Me.bbiNext.Name = "bbiNext"
        Me.bbiNext.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiAdd
        '
        Me.bbiAdd.Caption = "Add"
        Me.bbiAdd.Hint = "Add a new set of spacings"
        Me.bbiAdd.Id = 9
        Me.bbiAdd.ImageIndex = 14
        Me.bbiAdd.LargeImageIndex = 14
        Me.bbiAdd.Name = "bbiAdd"
        Me.bbiAdd.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiRemove
        '
        Me.bbiRemove.Caption = "Remove"
        Me.bbiRemove.Enabled = False
        Me.bbiRemove.Hint = "Remove the currently selected spacing set"
        Me.bbiRemove.Id = 10
        Me.bbiRemove.ImageIndex = 15
        Me.bbiRemove.LargeImageIndex = 15
        Me.bbiRemove.Name = "bbiRemove"
        Me.bbiRemove.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiFlipForward
        '
        Me.bbiFlipForward.Caption = "Flip Forward"
        Me.bbiFlipForward.Enabled = False
        Me.bbiFlipForward.Hint = "Add a new spacing set, using the current one, starting at the end of the current" & _
            " set"
        Me.bbiFlipForward.Id = 12
        Me.bbiFlipForward.ImageIndex = 18
        Me.bbiFlipForward.LargeImageIndex = 18
        Me.bbiFlipForward.Name = "bbiFlipForward"
        Me.bbiFlipForward.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiClonePrevious
        '
        Me.bbiClonePrevious.Caption = "Clone Previous"
        Me.bbiClonePrevious.Hint = "Clone spacings from (chronologically) previous shot, which has a Rolling Calliper" & _
            " Count available"
        Me.bbiClonePrevious.Id = 14
        Me.bbiClonePrevious.ImageIndex = 22
        Me.bbiClonePrevious.LargeImageIndex = 22
        Me.bbiClonePrevious.Name = "bbiClonePrevious"
        Me.bbiClonePrevious.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        Me.bbiClonePrevious.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'bbiCloneNext
        '
        Me.bbiCloneNext.Caption = "Clone Next"
        Me.bbiCloneNext.Hint = "Clone spacings from (chronologically) next shot, which has a Rolling Calliper Cou" & _
            "nt available"
        Me.bbiCloneNext.Id = 15
        Me.bbiCloneNext.ImageIndex = 24
        Me.bbiCloneNext.LargeImageIndex = 24
        Me.bbiCloneNext.Name = "bbiCloneNext"
        Me.bbiCloneNext.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'bbiCloneOther
        '
        Me.bbiCloneOther.Caption = "Clone Other..."
        Me.bbiCloneOther.Hint = "Choose from a list of shots, to clone spacings from, which have a Rolling Calliper" & _
            " Count available"
        Me.bbiCloneOther.Id = 16
        Me.bbiCloneOther.ImageIndex = 23
        Me.bbiCloneOther.LargeImageIndex = 23
        Me.bbiCloneOther.Name = "bbiCloneOther"
        Me.bbiCloneOther.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.bbiCloneOther.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'bbiPrint
        '
        Me.bbiPrint.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.bbiPrint.Caption = "Print..."
        Me.bbiPrint.Hint = "Print (preview) the chart"
        Me.bbiPrint.Id = 11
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
        Me.bbiAccept.Hint = "Accept Rolling Calliper Count and continue"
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
        Me.barDockControlTop.Size = New System.Drawing.Size(883, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 613)
        Me.barDockControlBottom.Size = New System.Drawing.Size(883, 26)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 613)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(883, 0)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 613)
        '
        'images16x16
        '
        Me.images16x16.ImageStream = CType(resources.GetObject("images16x16.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.images16x16.Images.SetKeyName(19, "divider_back_16.png")
        Me.images16x16.Images.SetKeyName(20, "divider_next_16.png")
        Me.images16x16.Images.SetKeyName(21, "divider_search_16.png")
        Me.images16x16.Images.SetKeyName(22, "back_16 (2).png")
        Me.images16x16.Images.SetKeyName(23, "insert_table_16 (2).png")
        Me.images16x16.Images.SetKeyName(24, "next_16.png")
        '
        'images24x24
        '
        Me.images24x24.ImageSize = New System.Drawing.Size(24, 24)
        Me.images24x24.ImageStream = CType(resources.GetObject("images24x24.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.images24x24.Images.SetKeyName(19, "divider_back_24.png")
        Me.images24x24.Images.SetKeyName(20, "divider_next_24.png")
        Me.images24x24.Images.SetKeyName(21, "divider_search_24.png")
        Me.images24x24.Images.SetKeyName(22, "back_24 (2).png")
        Me.images24x24.Images.SetKeyName(23, "insert_table_24 (2).png")
        Me.images24x24.Images.SetKeyName(24, "next_24.png")
        '
        'RepositoryItemColorEdit1
        '
        Me.RepositoryItemColorEdit1.AutoHeight = False
        Me.RepositoryItemColorEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemColorEdit1.Name = "RepositoryItemColorEdit1"
        '
        'images32x32
        '
        Me.images32x32.ImageSize = New System.Drawing.Size(32, 32)
        Me.images32x32.ImageStream = CType(resources.GetObject("images32x32.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.images32x32.Images.SetKeyName(19, "divider_back_32.png")
        Me.images32x32.Images.SetKeyName(20, "divider_next_32.png")
        Me.images32x32.Images.SetKeyName(21, "divider_search_32.png")
        Me.images32x32.Images.SetKeyName(22, "back_32 (2).png")
        Me.images32x32.Images.SetKeyName(23, "insert_table_32 (2).png")
        Me.images32x32.Images.SetKeyName(24, "next_32.png")
        '
        'images48x48
        '
        Me.images48x48.ImageSize = New System.Drawing.Size(48, 48)
        Me.images48x48.ImageStream = CType(resources.GetObject("images48x48.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.images48x48.Images.SetKeyName(19, "divider_back_48.png")
        Me.images48x48.Images.SetKeyName(20, "divider_next_48.png")
        Me.images48x48.Images.SetKeyName(21, "divider_search_48.png")
        Me.images48x48.Images.SetKeyName(22, "back_48 (2).png")
        Me.images48x48.Images.SetKeyName(23, "insert_table_48 (2).png")
        Me.images48x48.Images.SetKeyName(24, "next_48.png")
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
        Me.SplitContainerControl2.Name = "SplitContainerControl2"
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.SplitContainerControl1)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.cfxStripChart)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.pcZoomFactor)
        Me.SplitContainerControl2.Size = New System.Drawing.Size(883, 613)
        Me.SplitContainerControl2.SplitterPosition = 230
        Me.SplitContainerControl2.TabIndex = 4
        Me.SplitContainerControl2.Text = "SplitContainerControl2"
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.sbtnHighlightColours)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.gcOtherCounts)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.gcSnap)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.pic)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.gcViews)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.lcRollingCalliperCount)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.GridControlSpacings)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(883, 230)
        Me.SplitContainerControl1.SplitterPosition = 595
        Me.SplitContainerControl1.TabIndex = 0
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'sbtnHighlightColours
        '
        Me.sbtnHighlightColours.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sbtnHighlightColours.Appearance.Options.UseFont = True
        Me.sbtnHighlightColours.Appearance.Options.UseTextOptions = True
        Me.sbtnHighlightColours.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.sbtnHighlightColours.Location = New System.Drawing.Point(12, 147)
        Me.sbtnHighlightColours.Name = "sbtnHighlightColours"
        Me.sbtnHighlightColours.Size = New System.Drawing.Size(128, 43)
        Me.sbtnHighlightColours.TabIndex = 0
        Me.sbtnHighlightColours.Text = "Highlight Colours..."
        '
        'gcOtherCounts
        '
        Me.gcOtherCounts.Controls.Add(Me.lcManuallyEnteredCount)
        Me.gcOtherCounts.Controls.Add(Me.lcAcousticVelocityCount)
        Me.gcOtherCounts.Controls.Add(Me.lcTenCollarCount)
        Me.gcOtherCounts.Location = New System.Drawing.Point(374, 12)
        Me.gcOtherCounts.Name = "gcOtherCounts"
        Me.gcOtherCounts.Size = New System.Drawing.Size(208, 103)
        Me.gcOtherCounts.TabIndex = 1
        Me.gcOtherCounts.Text = "Other Counts"
        '
        'lcManuallyEnteredCount
        '
        Me.lcManuallyEnteredCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lcManuallyEnteredCount.Appearance.Options.UseTextOptions = True
        Me.lcManuallyEnteredCount.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lcManuallyEnteredCount.AutoEllipsis = True
        Me.lcManuallyEnteredCount.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lcManuallyEnteredCount.Location = New System.Drawing.Point(5, 81)
        Me.lcManuallyEnteredCount.Name = "lcManuallyEnteredCount"
        Me.lcManuallyEnteredCount.Size = New System.Drawing.Size(195, 13)
        Me.lcManuallyEnteredCount.TabIndex = 12
        Me.lcManuallyEnteredCount.Text = "lcManuallyEnteredCount"
        '
        'lcAcousticVelocityCount
        '
        Me.lcAcousticVelocityCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lcAcousticVelocityCount.Appearance.Options.UseTextOptions = True
        Me.lcAcousticVelocityCount.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lcAcousticVelocityCount.AutoEllipsis = True
        Me.lcAcousticVelocityCount.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lcAcousticVelocityCount.Location = New System.Drawing.Point(5, 53)
        Me.lcAcousticVelocityCount.Name = "lcAcousticVelocityCount"
        Me.lcAcousticVelocityCount.Size = New System.Drawing.Size(195, 13)
        Me.lcAcousticVelocityCount.TabIndex = 11
        Me.lcAcousticVelocityCount.Text = "lcAcousticVelocityCount"
        '
        'lcTenCollarCount
        '
        Me.lcTenCollarCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lcTenCollarCount.Appearance.Options.UseTextOptions = True
        Me.lcTenCollarCount.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lcTenCollarCount.AutoEllipsis = True
        Me.lcTenCollarCount.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lcTenCollarCount.Location = New System.Drawing.Point(5, 25)
        Me.lcTenCollarCount.Name = "lcTenCollarCount"
        Me.lcTenCollarCount.Size = New System.Drawing.Size(195, 13)
        Me.lcTenCollarCount.TabIndex = 10
        Me.lcTenCollarCount.Text = "lcTenCollarCount"
        '
        'gcSnap
        '
        Me.gcSnap.Controls.Add(Me.LabelControl4)
        Me.gcSnap.Controls.Add(Me.LabelControl3)
        Me.gcSnap.Controls.Add(Me.LabelControl1)
        Me.gcSnap.Controls.Add(Me.seditSnapToleranceCollars)
        Me.gcSnap.Controls.Add(Me.ceditSnapToPeaks)
        Me.gcSnap.Location = New System.Drawing.Point(160, 121)
        Me.gcSnap.Name = "gcSnap"
        Me.gcSnap.Size = New System.Drawing.Size(422, 69)
        Me.gcSnap.TabIndex = 1
        Me.gcSnap.Text = "Snap Control"
        '
        'LabelControl4
        '
        Me.LabelControl4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl4.Location = New System.Drawing.Point(7, 48)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(399, 13)
        Me.LabelControl4.TabIndex = 5
        Me.LabelControl4.Text = "of the selected location, as per the most recent 10-collar spacing."
        '
        'LabelControl3
        '
        Me.LabelControl3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl3.Location = New System.Drawing.Point(376, 26)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(38, 13)
        Me.LabelControl3.TabIndex = 4
        Me.LabelControl3.Text = "collar(s)"
        '
        'LabelControl1
        '
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl1.Location = New System.Drawing.Point(97, 26)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(155, 13)
        Me.LabelControl1.TabIndex = 1
        Me.LabelControl1.Text = "when the nearest Peak is within"
        '
        'seditSnapToleranceCollars
        '
        Me.seditSnapToleranceCollars.EditValue = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.seditSnapToleranceCollars.Location = New System.Drawing.Point(280, 23)
        Me.seditSnapToleranceCollars.Name = "seditSnapToleranceCollars"
        Me.seditSnapToleranceCollars.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.seditSnapToleranceCollars.Properties.DisplayFormat.FormatString = "0.000"
        Me.seditSnapToleranceCollars.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.seditSnapToleranceCollars.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.seditSnapToleranceCollars.Properties.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.seditSnapToleranceCollars.Properties.MaxValue = New Decimal(New Integer() {2, 0, 0, 0})
        Me.seditSnapToleranceCollars.Properties.MinValue = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.seditSnapToleranceCollars.Size = New System.Drawing.Size(70, 20)
        Me.seditSnapToleranceCollars.TabIndex = 3
        '
        'ceditSnapToPeaks
        '
        Me.ceditSnapToPeaks.Location = New System.Drawing.Point(5, 23)
        Me.ceditSnapToPeaks.Name = "ceditSnapToPeaks"
        Me.ceditSnapToPeaks.Properties.Caption = "Snap to Peaks"
        Me.ceditSnapToPeaks.Size = New System.Drawing.Size(96, 19)
        Me.ceditSnapToPeaks.TabIndex = 0
        '
        'pic
        '
        Me.pic.Image = CType(resources.GetObject("pic.Image"), System.Drawing.Image)
        Me.pic.Location = New System.Drawing.Point(12, 12)
        Me.pic.Name = "pic"
        Me.pic.Size = New System.Drawing.Size(128, 128)
        Me.pic.TabIndex = 10
        Me.pic.TabStop = False
        '
        'gcViews
        '
        Me.gcViews.Controls.Add(Me.ceditPeaksOnlyData)
        Me.gcViews.Controls.Add(Me.ceditViewCollarFilter)
        Me.gcViews.Controls.Add(Me.ceditViewAveragedData)
        Me.gcViews.Location = New System.Drawing.Point(160, 12)
        Me.gcViews.Name = "gcViews"
        Me.gcViews.Size = New System.Drawing.Size(208, 103)
        Me.gcViews.TabIndex = 0
        Me.gcViews.Text = "Chart Views"
        '
        'ceditPeaksOnlyData
        '
        Me.ceditPeaksOnlyData.Location = New System.Drawing.Point(20, 79)
        Me.ceditPeaksOnlyData.Name = "ceditPeaksOnlyData"
        Me.ceditPeaksOnlyData.Properties.Caption = "Peaks Only"
        Me.ceditPeaksOnlyData.Size = New System.Drawing.Size(178, 19)
        Me.ceditPeaksOnlyData.TabIndex = 2
        '
        'ceditViewCollarFilter
        '
        Me.ceditViewCollarFilter.Location = New System.Drawing.Point(20, 51)
        Me.ceditViewCollarFilter.Name = "ceditViewCollarFilter"
        Me.ceditViewCollarFilter.Properties.Caption = "Collar Filtered Data"
        Me.ceditViewCollarFilter.Size = New System.Drawing.Size(178, 19)
        Me.ceditViewCollarFilter.TabIndex = 1
        '
        'ceditViewAveragedData
        '
        Me.ceditViewAveragedData.Location = New System.Drawing.Point(20, 23)
        Me.ceditViewAveragedData.Name = "ceditViewAveragedData"
        Me.ceditViewAveragedData.Properties.Caption = "Auto-Gained (+ Averaged) Data"
        Me.ceditViewAveragedData.Size = New System.Drawing.Size(178, 19)
        Me.ceditViewAveragedData.TabIndex = 0
        '
        'lcRollingCalliperCount
        '
        Me.lcRollingCalliperCount.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lcRollingCalliperCount.Appearance.Options.UseFont = True
        Me.lcRollingCalliperCount.Appearance.Options.UseTextOptions = True
        Me.lcRollingCalliperCount.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lcRollingCalliperCount.AutoEllipsis = True
        Me.lcRollingCalliperCount.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lcRollingCalliperCount.Location = New System.Drawing.Point(160, 196)
        Me.lcRollingCalliperCount.Name = "lcRollingCalliperCount"
        Me.lcRollingCalliperCount.Size = New System.Drawing.Size(422, 19)
        Me.lcRollingCalliperCount.TabIndex = 0
        Me.lcRollingCalliperCount.Text = "lcRollingCalliperCount"
        '
        'GridControlSpacings
        '
        Me.GridControlSpacings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControlSpacings.Location = New System.Drawing.Point(0, 0)
        Me.GridControlSpacings.LookAndFeel.SkinName = "Stardust"
        Me.GridControlSpacings.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlSpacings.MainView = Me.GridViewSpacings
        Me.GridControlSpacings.Name = "GridControlSpacings"
        Me.GridControlSpacings.Size = New System.Drawing.Size(282, 230)
        Me.GridControlSpacings.TabIndex = 0
        Me.GridControlSpacings.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewSpacings})
        '
        'GridViewSpacings
        '
        Me.GridViewSpacings.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GridViewSpacings.AppearancePrint.EvenRow.Options.UseTextOptions = True
        Me.GridViewSpacings.AppearancePrint.EvenRow.TextOptions.Trimming = DevExpress.Utils.Trimming.EllipsisWord
        Me.GridViewSpacings.AppearancePrint.GroupRow.BackColor = System.Drawing.Color.SeaShell
        Me.GridViewSpacings.AppearancePrint.GroupRow.Options.UseBackColor = True
        Me.GridViewSpacings.AppearancePrint.GroupRow.Options.UseTextOptions = True
        Me.GridViewSpacings.AppearancePrint.GroupRow.TextOptions.Trimming = DevExpress.Utils.Trimming.EllipsisWord
        Me.GridViewSpacings.AppearancePrint.HeaderPanel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GridViewSpacings.AppearancePrint.HeaderPanel.Options.UseBackColor = True
        Me.GridViewSpacings.AppearancePrint.HeaderPanel.Options.UseTextOptions = True
        Me.GridViewSpacings.AppearancePrint.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridViewSpacings.AppearancePrint.HeaderPanel.TextOptions.Trimming = DevExpress.Utils.Trimming.EllipsisPath
        Me.GridViewSpacings.AppearancePrint.HeaderPanel.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Bottom
        Me.GridViewSpacings.AppearancePrint.OddRow.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.GridViewSpacings.AppearancePrint.OddRow.Options.UseBackColor = True
        Me.GridViewSpacings.AppearancePrint.OddRow.Options.UseTextOptions = True
        Me.GridViewSpacings.AppearancePrint.OddRow.TextOptions.Trimming = DevExpress.Utils.Trimming.EllipsisWord
        Me.GridViewSpacings.AppearancePrint.Row.Options.UseTextOptions = True
        Me.GridViewSpacings.AppearancePrint.Row.TextOptions.Trimming = DevExpress.Utils.Trimming.EllipsisWord
        Me.GridViewSpacings.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GridViewSpacings.GridControl = Me.GridControlSpacings
        Me.GridViewSpacings.Name = "GridViewSpacings"
        Me.GridViewSpacings.OptionsBehavior.Editable = False
        Me.GridViewSpacings.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewSpacings.OptionsCustomization.AllowFilter = False
        Me.GridViewSpacings.OptionsCustomization.AllowGroup = False
        Me.GridViewSpacings.OptionsCustomization.AllowSort = False
        Me.GridViewSpacings.OptionsLayout.Columns.StoreAllOptions = True
        Me.GridViewSpacings.OptionsLayout.Columns.StoreAppearance = True
        Me.GridViewSpacings.OptionsMenu.EnableColumnMenu = False
        Me.GridViewSpacings.OptionsMenu.EnableFooterMenu = False
        Me.GridViewSpacings.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridViewSpacings.OptionsPrint.EnableAppearanceOddRow = True
        Me.GridViewSpacings.OptionsPrint.ExpandAllDetails = True
        Me.GridViewSpacings.OptionsPrint.PrintDetails = True
        Me.GridViewSpacings.OptionsPrint.PrintFooter = False
        Me.GridViewSpacings.OptionsPrint.PrintGroupFooter = False
        Me.GridViewSpacings.OptionsPrint.UsePrintStyles = True
        Me.GridViewSpacings.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewSpacings.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewSpacings.OptionsView.ShowGroupPanel = False
        Me.GridViewSpacings.OptionsView.ShowHorzLines = False
        Me.GridViewSpacings.OptionsView.ShowIndicator = False
        Me.GridViewSpacings.OptionsView.ShowVertLines = False
        '
        'cfxStripChart
        '
        Me.cfxStripChart.AllSeries.MarkerShape = DravoTec.WinForms.MarkerShape.None
        Me.cfxStripChart.AxisX.AutoScroll = True
        CustomGridLine11.Alignment = System.Drawing.StringAlignment.Far
        CustomGridLine11.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        CustomGridLine11.LineAlignment = System.Drawing.StringAlignment.Far
        CustomGridLine11.Text = "Data Start"
        CustomGridLine11.Value = 1
        CustomGridLine11.Width = 3
        CustomGridLine19.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        CustomGridLine19.Text = "Fluid Kick"
        CustomGridLine19.Value = 6
        CustomGridLine19.Width = 3
        CustomGridLine22.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        CustomGridLine22.Style = System.Drawing.Drawing2D.DashStyle.Dot
        CustomGridLine22.Text = "0"
        CustomGridLine22.TextColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        CustomGridLine22.Value = 1
        CustomGridLine23.Color = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        CustomGridLine23.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        CustomGridLine23.Font = New System.Drawing.Font("Tahoma", 8.25!)
        CustomGridLine23.Text = "1"
        CustomGridLine23.TextColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        CustomGridLine24.Color = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        CustomGridLine24.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        CustomGridLine24.Font = New System.Drawing.Font("Tahoma", 8.25!)
        CustomGridLine24.Text = "2"
        CustomGridLine24.TextColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        CustomGridLine25.Color = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        CustomGridLine25.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        CustomGridLine25.Font = New System.Drawing.Font("Tahoma", 8.25!)
        CustomGridLine25.Text = "3"
        CustomGridLine25.TextColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        CustomGridLine26.Color = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        CustomGridLine26.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        CustomGridLine26.Font = New System.Drawing.Font("Tahoma", 8.25!)
        CustomGridLine26.Text = "4"
        CustomGridLine26.TextColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        CustomGridLine27.Color = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        CustomGridLine27.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        CustomGridLine27.Font = New System.Drawing.Font("Tahoma", 8.25!)
        CustomGridLine27.Text = "5"
        CustomGridLine27.TextColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        CustomGridLine28.Color = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        CustomGridLine28.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        CustomGridLine28.Font = New System.Drawing.Font("Tahoma", 8.25!)
        CustomGridLine28.Text = "6"
        CustomGridLine28.TextColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        CustomGridLine1.Color = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        CustomGridLine1.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        CustomGridLine1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        CustomGridLine1.Text = "7"
        CustomGridLine1.TextColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        CustomGridLine2.Color = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        CustomGridLine2.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        CustomGridLine2.Font = New System.Drawing.Font("Tahoma", 8.25!)
        CustomGridLine2.Text = "8"
        CustomGridLine2.TextColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        CustomGridLine3.Color = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        CustomGridLine3.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        CustomGridLine3.Font = New System.Drawing.Font("Tahoma", 8.25!)
        CustomGridLine3.Text = "9"
        CustomGridLine3.TextColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        CustomGridLine4.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        CustomGridLine4.Text = "10"
        CustomGridLine4.TextColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        CustomGridLine4.Value = 2
        Me.cfxStripChart.AxisX.CustomGridLines.AddRange(New DravoTec.WinForms.CustomGridLine() {CustomGridLine11, CustomGridLine19, CustomGridLine22, CustomGridLine23, CustomGridLine24, CustomGridLine25, CustomGridLine26, CustomGridLine27, CustomGridLine28, CustomGridLine1, CustomGridLine2, CustomGridLine3, CustomGridLine4})
        Me.cfxStripChart.AxisX.LabelAngle = 45
        Me.cfxStripChart.AxisX.LabelsFormat.Decimals = 1
        Me.cfxStripChart.AxisX.LabelsFormat.Format = DravoTec.WinForms.AxisFormat.Number
        Me.cfxStripChart.AxisX.Max = 30
        Me.cfxStripChart.AxisX.Min = 0
        Me.cfxStripChart.AxisX.MinorStep = 0.5
        AxisSection3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        AxisSection3.From = 2.5
        AxisSection3.Text = "10-Collar Spacing"
        AxisSection3.To = 3.9
        Me.cfxStripChart.AxisX.Sections.AddRange(New DravoTec.WinForms.AxisSection() {AxisSection3})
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
        Me.cfxStripChart.LegendBox.Dock = DravoTec.WinForms.DockArea.Bottom
        Me.cfxStripChart.LegendBox.Visible = False
        Me.cfxStripChart.Location = New System.Drawing.Point(0, 0)
        Me.cfxStripChart.MainPane.Title.Text = ""
        Me.cfxStripChart.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cfxStripChart.Name = "cfxStripChart"
        Me.cfxStripChart.RandomData.Points = 5
        Me.cfxStripChart.RandomData.Style = DravoTec.WinForms.RandomDataStyles.Gradual
        SeriesAttributes13.AlternateColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(133, Byte), Integer), CType(CType(46, Byte), Integer))
        SeriesAttributes13.Color = System.Drawing.Color.Purple
        SeriesAttributes13.Line.Width = CType(1, Short)
        SeriesAttributes14.AlternateColor = System.Drawing.Color.FromArgb(CType(CType(147, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(56, Byte), Integer))
        SeriesAttributes14.Color = System.Drawing.Color.FromArgb(CType(CType(118, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(45, Byte), Integer))
        SeriesAttributes14.Line.Width = CType(1, Short)
        SeriesAttributes15.AlternateColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(53, Byte), Integer))
        SeriesAttributes15.Color = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(70, Byte), Integer))
        SeriesAttributes15.Line.Width = CType(3, Short)
        Me.cfxStripChart.Series.AddRange(New DravoTec.WinForms.SeriesAttributes() {SeriesAttributes13, SeriesAttributes14, SeriesAttributes15})
        Me.cfxStripChart.Size = New System.Drawing.Size(883, 353)
        Me.cfxStripChart.TabIndex = 0
        '
        'pcZoomFactor
        '
        Me.pcZoomFactor.Controls.Add(Me.ztbcZoomFactor)
        Me.pcZoomFactor.Controls.Add(Me.lcZoomFactor)
        Me.pcZoomFactor.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pcZoomFactor.Location = New System.Drawing.Point(0, 353)
        Me.pcZoomFactor.Name = "pcZoomFactor"
        Me.pcZoomFactor.Size = New System.Drawing.Size(883, 24)
        Me.pcZoomFactor.TabIndex = 2
        '
        'ztbcZoomFactor
        '
        Me.ztbcZoomFactor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ztbcZoomFactor.EditValue = 1
        Me.ztbcZoomFactor.Location = New System.Drawing.Point(2, 2)
        Me.ztbcZoomFactor.Name = "ztbcZoomFactor"
        Me.ztbcZoomFactor.Properties.Maximum = 100
        Me.ztbcZoomFactor.Properties.Minimum = 1
        Me.ztbcZoomFactor.Properties.ScrollThumbStyle = DevExpress.XtraEditors.Repository.ScrollThumbStyle.ArrowDownRight
        Me.ztbcZoomFactor.Size = New System.Drawing.Size(849, 20)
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
        Me.lcZoomFactor.Location = New System.Drawing.Point(851, 2)
        Me.lcZoomFactor.Name = "lcZoomFactor"
        Me.lcZoomFactor.Size = New System.Drawing.Size(30, 20)
        Me.lcZoomFactor.TabIndex = 1
        Me.lcZoomFactor.Text = "x 1"
        '
        'dxfrmRollingCount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(883, 639)
        Me.ControlBox = False
        Me.Controls.Add(Me.SplitContainerControl2)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(800, 580)
        Me.Name = "dxfrmRollingCount"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "dxfrmRollingCount"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.ViewShotBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.images16x16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.images24x24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemColorEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.images32x32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.images48x48, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl2.ResumeLayout(False)
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.gcOtherCounts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcOtherCounts.ResumeLayout(False)
        CType(Me.gcSnap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcSnap.ResumeLayout(False)
        CType(Me.seditSnapToleranceCollars.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceditSnapToPeaks.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcViews, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcViews.ResumeLayout(False)
        CType(Me.ceditPeaksOnlyData.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceditViewCollarFilter.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceditViewAveragedData.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControlSpacings, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewSpacings, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cfxStripChart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pcZoomFactor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pcZoomFactor.ResumeLayout(False)
        Me.pcZoomFactor.PerformLayout()
        CType(Me.ztbcZoomFactor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ztbcZoomFactor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
