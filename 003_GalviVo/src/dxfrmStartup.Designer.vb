<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dxfrmStartup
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
        Me.MainBarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barStatus = New DevExpress.XtraBars.Bar()
        Me.bbiOpenFolder = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiViewShot = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDetectStarts = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDetectKicks = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAVelCounts = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiWellNameUWI = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiPressureSmoothing = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiBatchKicks = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiEraseColumnContents = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiRollingCount = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiGraphPressure = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiGraphReturnTimes = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiGraphFluidDepths = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiGraphPressuresAndReturnTimes = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiGraphPressuresAndFluidDepths = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiGraphReturnTimesAndFluidDepths = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiGraphTemperaturesAndPressures = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSaveOptionsNRT = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCommunications = New DevExpress.XtraBars.BarButtonItem()
        Me.bsiBatch = New DevExpress.XtraBars.BarSubItem()
        Me.bsiGraphs = New DevExpress.XtraBars.BarSubItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.lcCurrentFolderPath = New DevExpress.XtraEditors.LabelControl()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        CType(Me.MainBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainBarManager
        '
        Me.MainBarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.barStatus})
        Me.MainBarManager.DockControls.Add(Me.barDockControlTop)
        Me.MainBarManager.DockControls.Add(Me.barDockControlBottom)
        Me.MainBarManager.DockControls.Add(Me.barDockControlLeft)
        Me.MainBarManager.DockControls.Add(Me.barDockControlRight)
        Me.MainBarManager.Form = Me
        Me.MainBarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.bbiOpenFolder, Me.bbiViewShot, Me.bbiDetectStarts, Me.bbiDetectKicks, Me.bbiAVelCounts, Me.bbiWellNameUWI, Me.bbiPressureSmoothing, Me.bbiBatchKicks, Me.bbiEraseColumnContents, Me.bbiRollingCount, Me.bbiGraphPressure, Me.bbiGraphReturnTimes, Me.bbiGraphFluidDepths, Me.bbiGraphPressuresAndReturnTimes, Me.bbiGraphPressuresAndFluidDepths, Me.bbiGraphReturnTimesAndFluidDepths, Me.bbiGraphTemperaturesAndPressures, Me.bbiSaveOptionsNRT, Me.bbiCommunications, Me.bsiBatch, Me.bsiGraphs})
        Me.MainBarManager.MaxItemId = 21
        Me.MainBarManager.StatusBar = Me.barStatus
        '
        'barStatus
        '
        Me.barStatus.BarName = "Status bar"
        Me.barStatus.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.barStatus.DockCol = 0
        Me.barStatus.DockRow = 0
        Me.barStatus.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.barStatus.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiOpenFolder), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiViewShot), New DevExpress.XtraBars.LinkPersistInfo(Me.bsiBatch), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiRollingCount), New DevExpress.XtraBars.LinkPersistInfo(Me.bsiGraphs), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiSaveOptionsNRT), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiCommunications)})
        Me.barStatus.OptionsBar.AllowQuickCustomization = False
        Me.barStatus.OptionsBar.DrawDragBorder = False
        Me.barStatus.OptionsBar.UseWholeRow = True
        Me.barStatus.Text = "Status bar"
        '
        'bbiOpenFolder
        '
        Me.bbiOpenFolder.Caption = "Open Folder..."
        Me.bbiOpenFolder.Hint = "Open a folder of NRT shot files"
        Me.bbiOpenFolder.Id = 0
        Me.bbiOpenFolder.Name = "bbiOpenFolder"
        Me.bbiOpenFolder.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiViewShot
        '
        Me.bbiViewShot.Caption = "View Shot..."
        Me.bbiViewShot.Hint = "View and mark the focused shot"
        Me.bbiViewShot.Id = 1
        Me.bbiViewShot.Name = "bbiViewShot"
        Me.bbiViewShot.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiDetectStarts
        '
        Me.bbiDetectStarts.Caption = "Detect Starts-of-Data..."
        Me.bbiDetectStarts.Hint = "Detect and mark the Start-of-Data of every SELECTED shot"
        Me.bbiDetectStarts.Id = 2
        Me.bbiDetectStarts.Name = "bbiDetectStarts"
        Me.bbiDetectStarts.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiDetectKicks
        '
        Me.bbiDetectKicks.Caption = "Detect Fluid Kicks..."
        Me.bbiDetectKicks.Hint = "Detect and mark the Fluid Kick of every SELECTED shot"
        Me.bbiDetectKicks.Id = 3
        Me.bbiDetectKicks.Name = "bbiDetectKicks"
        Me.bbiDetectKicks.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiAVelCounts
        '
        Me.bbiAVelCounts.Caption = "Acoustic Velocity Counts..."
        Me.bbiAVelCounts.Hint = "Calculate the Acoustic Velocity Count of every SELECTED shot"
        Me.bbiAVelCounts.Id = 4
        Me.bbiAVelCounts.Name = "bbiAVelCounts"
        Me.bbiAVelCounts.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiWellNameUWI
        '
        Me.bbiWellNameUWI.Caption = "Change Well Name and UWI..."
        Me.bbiWellNameUWI.Hint = "Change the Well Name and UWI of every SELECTED shot"
        Me.bbiWellNameUWI.Id = 5
        Me.bbiWellNameUWI.Name = "bbiWellNameUWI"
        Me.bbiWellNameUWI.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiPressureSmoothing
        '
        Me.bbiPressureSmoothing.Caption = "Pressure Smoothing..."
        Me.bbiPressureSmoothing.Hint = "Smooth the pressures of the SELECTED shots"
        Me.bbiPressureSmoothing.Id = 6
        Me.bbiPressureSmoothing.Name = "bbiPressureSmoothing"
        Me.bbiPressureSmoothing.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiBatchKicks
        '
        Me.bbiBatchKicks.Caption = "Mark Fluid Kicks (batch mode)..."
        Me.bbiBatchKicks.Hint = "Review and mark the Fluid Kicks of the SELECTED shots"
        Me.bbiBatchKicks.Id = 7
        Me.bbiBatchKicks.Name = "bbiBatchKicks"
        Me.bbiBatchKicks.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiEraseColumnContents
        '
        Me.bbiEraseColumnContents.Caption = "Erase Column Contents..."
        Me.bbiEraseColumnContents.Hint = "Empty chosen columns of every SELECTED shot"
        Me.bbiEraseColumnContents.Id = 8
        Me.bbiEraseColumnContents.Name = "bbiEraseColumnContents"
        Me.bbiEraseColumnContents.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiRollingCount
        '
        Me.bbiRollingCount.Caption = "Rolling Calliper Count..."
        Me.bbiRollingCount.Hint = "Perform a Rolling Calliper Count on the focused shot"
        Me.bbiRollingCount.Id = 9
        Me.bbiRollingCount.Name = "bbiRollingCount"
        Me.bbiRollingCount.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiGraphPressure
        '
        Me.bbiGraphPressure.Caption = "Surface Pressure vs. Time"
        Me.bbiGraphPressure.Id = 10
        Me.bbiGraphPressure.Name = "bbiGraphPressure"
        Me.bbiGraphPressure.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiGraphReturnTimes
        '
        Me.bbiGraphReturnTimes.Caption = "Return Time vs. Time"
        Me.bbiGraphReturnTimes.Id = 11
        Me.bbiGraphReturnTimes.Name = "bbiGraphReturnTimes"
        Me.bbiGraphReturnTimes.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiGraphFluidDepths
        '
        Me.bbiGraphFluidDepths.Caption = "Fluid Depth vs. Time"
        Me.bbiGraphFluidDepths.Id = 12
        Me.bbiGraphFluidDepths.Name = "bbiGraphFluidDepths"
        Me.bbiGraphFluidDepths.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiGraphPressuresAndReturnTimes
        '
        Me.bbiGraphPressuresAndReturnTimes.Caption = "Surface Pressure and Return Time vs. Time"
        Me.bbiGraphPressuresAndReturnTimes.Id = 13
        Me.bbiGraphPressuresAndReturnTimes.Name = "bbiGraphPressuresAndReturnTimes"
        Me.bbiGraphPressuresAndReturnTimes.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiGraphPressuresAndFluidDepths
        '
        Me.bbiGraphPressuresAndFluidDepths.Caption = "Surface Pressure and Fluid Depth vs. Time"
        Me.bbiGraphPressuresAndFluidDepths.Id = 14
        Me.bbiGraphPressuresAndFluidDepths.Name = "bbiGraphPressuresAndFluidDepths"
        Me.bbiGraphPressuresAndFluidDepths.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiGraphReturnTimesAndFluidDepths
        '
        Me.bbiGraphReturnTimesAndFluidDepths.Caption = "Return Time and Fluid Depth vs. Time"
        Me.bbiGraphReturnTimesAndFluidDepths.Id = 15
        Me.bbiGraphReturnTimesAndFluidDepths.Name = "bbiGraphReturnTimesAndFluidDepths"
        Me.bbiGraphReturnTimesAndFluidDepths.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiGraphTemperaturesAndPressures
        '
        Me.bbiGraphTemperaturesAndPressures.Caption = "Temperature and Surface Pressure vs. Time"
        Me.bbiGraphTemperaturesAndPressures.Id = 16
        Me.bbiGraphTemperaturesAndPressures.Name = "bbiGraphTemperaturesAndPressures"
        Me.bbiGraphTemperaturesAndPressures.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiSaveOptionsNRT
        '
        Me.bbiSaveOptionsNRT.Caption = "NRT Save Options..."
        Me.bbiSaveOptionsNRT.Hint = "Where and how downloaded NRT files are saved"
        Me.bbiSaveOptionsNRT.Id = 17
        Me.bbiSaveOptionsNRT.Name = "bbiSaveOptionsNRT"
        Me.bbiSaveOptionsNRT.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiCommunications
        '
        Me.bbiCommunications.Caption = "Device Communications..."
        Me.bbiCommunications.Hint = "View the most recent shot of the device"
        Me.bbiCommunications.Id = 18
        Me.bbiCommunications.Name = "bbiCommunications"
        Me.bbiCommunications.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bsiBatch
        '
        Me.bsiBatch.Caption = "Batch Jobs"
        Me.bsiBatch.Id = 19
        Me.bsiBatch.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiDetectStarts), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiDetectKicks), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiAVelCounts), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiWellNameUWI), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiPressureSmoothing), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiBatchKicks), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiEraseColumnContents)})
        Me.bsiBatch.Name = "bsiBatch"
        Me.bsiBatch.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bsiGraphs
        '
        Me.bsiGraphs.Caption = "Graphs"
        Me.bsiGraphs.Id = 20
        Me.bsiGraphs.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiGraphPressure), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiGraphReturnTimes), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiGraphFluidDepths), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiGraphPressuresAndReturnTimes), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiGraphPressuresAndFluidDepths), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiGraphReturnTimesAndFluidDepths), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiGraphTemperaturesAndPressures)})
        Me.bsiGraphs.Name = "bsiGraphs"
        Me.bsiGraphs.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'barDockControlTop
        '
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(984, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 536)
        Me.barDockControlBottom.Size = New System.Drawing.Size(984, 26)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 536)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(984, 0)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 536)
        '
        'lcCurrentFolderPath
        '
        Me.lcCurrentFolderPath.AutoEllipsis = True
        Me.lcCurrentFolderPath.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lcCurrentFolderPath.Dock = System.Windows.Forms.DockStyle.Top
        Me.lcCurrentFolderPath.Location = New System.Drawing.Point(0, 0)
        Me.lcCurrentFolderPath.Name = "lcCurrentFolderPath"
        Me.lcCurrentFolderPath.Size = New System.Drawing.Size(984, 20)
        Me.lcCurrentFolderPath.TabIndex = 1
        '
        'GridControl1
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.Location = New System.Drawing.Point(0, 20)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.Size = New System.Drawing.Size(984, 516)
        Me.GridControl1.TabIndex = 0
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.Editable = True
        Me.GridView1.OptionsCustomization.AllowGroup = False
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.Description = "Open Folder (of NRT shot files)"
        Me.FolderBrowserDialog1.ShowNewFolderButton = False
        '
        'dxfrmStartup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 562)
        Me.Controls.Add(Me.GridControl1)
        Me.Controls.Add(Me.lcCurrentFolderPath)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "dxfrmStartup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.MainBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MainBarManager As DevExpress.XtraBars.BarManager
    Friend WithEvents barStatus As DevExpress.XtraBars.Bar
    Friend WithEvents bbiOpenFolder As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiViewShot As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDetectStarts As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDetectKicks As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAVelCounts As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiWellNameUWI As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPressureSmoothing As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBatchKicks As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEraseColumnContents As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiRollingCount As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiGraphPressure As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiGraphReturnTimes As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiGraphFluidDepths As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiGraphPressuresAndReturnTimes As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiGraphPressuresAndFluidDepths As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiGraphReturnTimesAndFluidDepths As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiGraphTemperaturesAndPressures As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSaveOptionsNRT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCommunications As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiBatch As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bsiGraphs As DevExpress.XtraBars.BarSubItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents lcCurrentFolderPath As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
End Class
