<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dxfrmGraph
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dxfrmGraph))
        Dim SeriesAttributes1 As DravoTec.WinForms.SeriesAttributes = New DravoTec.WinForms.SeriesAttributes
        Dim SeriesAttributes2 As DravoTec.WinForms.SeriesAttributes = New DravoTec.WinForms.SeriesAttributes
        Dim SeriesAttributes3 As DravoTec.WinForms.SeriesAttributes = New DravoTec.WinForms.SeriesAttributes
        Dim SeriesAttributes4 As DravoTec.WinForms.SeriesAttributes = New DravoTec.WinForms.SeriesAttributes
        Dim SeriesAttributes5 As DravoTec.WinForms.SeriesAttributes = New DravoTec.WinForms.SeriesAttributes
        Dim SeriesAttributes6 As DravoTec.WinForms.SeriesAttributes = New DravoTec.WinForms.SeriesAttributes
        Me.cfxGraph = New DravoTec.WinForms.Chart
        Me.sbtnOK = New DevExpress.XtraEditors.SimpleButton
        Me.imagesGraphs = New DevExpress.Utils.ImageCollection(Me.components)
        Me.picGraph = New System.Windows.Forms.PictureBox
        Me.gcPointInfo = New DevExpress.XtraEditors.GroupControl
        Me.sbtnEnterManualReadings = New DevExpress.XtraEditors.SimpleButton
        Me.images16x16 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.lcManuallyEnteredPressure = New DevExpress.XtraEditors.LabelControl
        Me.sbtnAVCtoMEC = New DevExpress.XtraEditors.SimpleButton
        Me.sbtnFCCtoMEC = New DevExpress.XtraEditors.SimpleButton
        Me.sbtnRCCtoMEC = New DevExpress.XtraEditors.SimpleButton
        Me.sbtnClearMEP = New DevExpress.XtraEditors.SimpleButton
        Me.sbtnGPtoMEP = New DevExpress.XtraEditors.SimpleButton
        Me.lcUWI = New DevExpress.XtraEditors.LabelControl
        Me.lcNotes = New DevExpress.XtraEditors.LabelControl
        Me.lcManuallyEnteredCount = New DevExpress.XtraEditors.LabelControl
        Me.lcAcousticVelocityCount = New DevExpress.XtraEditors.LabelControl
        Me.lcRollingCalliperCount = New DevExpress.XtraEditors.LabelControl
        Me.lcFixedCalliperCount = New DevExpress.XtraEditors.LabelControl
        Me.lcReturnTime = New DevExpress.XtraEditors.LabelControl
        Me.lcTemperature = New DevExpress.XtraEditors.LabelControl
        Me.lcPressure = New DevExpress.XtraEditors.LabelControl
        Me.lcShotTime = New DevExpress.XtraEditors.LabelControl
        Me.lcShotDate = New DevExpress.XtraEditors.LabelControl
        Me.pcViewSeries = New DevExpress.XtraEditors.PanelControl
        Me.ceditViewSeries6 = New DevExpress.XtraEditors.CheckEdit
        Me.ceditViewSeries5 = New DevExpress.XtraEditors.CheckEdit
        Me.ceditViewSeries4 = New DevExpress.XtraEditors.CheckEdit
        Me.ceditViewSeries3 = New DevExpress.XtraEditors.CheckEdit
        Me.ceditViewSeries2 = New DevExpress.XtraEditors.CheckEdit
        Me.ceditViewSeries1 = New DevExpress.XtraEditors.CheckEdit
        Me.sbtnPrintPreview = New DevExpress.XtraEditors.SimpleButton
        CType(Me.cfxGraph, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imagesGraphs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGraph, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcPointInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcPointInfo.SuspendLayout()
        CType(Me.images16x16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pcViewSeries, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pcViewSeries.SuspendLayout()
        CType(Me.ceditViewSeries6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceditViewSeries5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceditViewSeries4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceditViewSeries3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceditViewSeries2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceditViewSeries1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cfxGraph
        '
        Me.cfxGraph.AllSeries.Gallery = DravoTec.WinForms.Gallery.Scatter
        Me.cfxGraph.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cfxGraph.AxisX.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cfxGraph.AxisX.LabelAngle = 45
        Me.cfxGraph.AxisX.LabelsFormat.Decimals = 1
        Me.cfxGraph.AxisX.Title.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cfxGraph.AxisX.Title.LineAlignment = System.Drawing.StringAlignment.Far
        Me.cfxGraph.AxisX.Title.Separation = 10
        Me.cfxGraph.AxisX.Title.Text = "Hours"
        Me.cfxGraph.AxisY.LabelAngle = 45
        Me.cfxGraph.AxisY.Title.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cfxGraph.AxisY.Title.LineAlignment = System.Drawing.StringAlignment.Near
        Me.cfxGraph.AxisY.Title.Separation = 10
        Me.cfxGraph.AxisY.Title.Text = ""
        Me.cfxGraph.AxisY2.LabelAngle = 45
        Me.cfxGraph.AxisY2.Title.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cfxGraph.AxisY2.Title.Separation = 10
        Me.cfxGraph.AxisY2.Title.Text = ""
        Me.cfxGraph.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cfxGraph.LegendBox.Dock = CType(3, DravoTec.WinForms.DockArea)
        Me.cfxGraph.LegendBox.Visible = False
        Me.cfxGraph.Location = New System.Drawing.Point(159, 12)
        Me.cfxGraph.Name = "cfxGraph"
        Me.cfxGraph.PlotAreaMargin.Bottom = 75
        Me.cfxGraph.PlotAreaMargin.Left = 75
        Me.cfxGraph.PlotAreaMargin.Right = 75
        Me.cfxGraph.PlotAreaMargin.Top = 25
        Me.cfxGraph.RandomData.Series = 6
        Me.cfxGraph.RandomData.Style = CType(1, DravoTec.WinForms.RandomDataStyles)
        SeriesAttributes1.MarkerSize = CType(2, Short)
        SeriesAttributes1.Text = ""
        SeriesAttributes2.MarkerShape = DravoTec.WinForms.MarkerShape.Rect
        SeriesAttributes2.MarkerSize = CType(2, Short)
        SeriesAttributes3.MarkerShape = DravoTec.WinForms.MarkerShape.Triangle
        SeriesAttributes3.MarkerSize = CType(2, Short)
        SeriesAttributes4.MarkerShape = DravoTec.WinForms.MarkerShape.Diamond
        SeriesAttributes4.MarkerSize = CType(2, Short)
        SeriesAttributes5.MarkerShape = DravoTec.WinForms.MarkerShape.X
        SeriesAttributes5.MarkerSize = CType(2, Short)
        SeriesAttributes6.MarkerShape = DravoTec.WinForms.MarkerShape.Cross
        Me.cfxGraph.Series.AddRange(New DravoTec.WinForms.SeriesAttributes() {SeriesAttributes1, SeriesAttributes2, SeriesAttributes3, SeriesAttributes4, SeriesAttributes5, SeriesAttributes6})
        Me.cfxGraph.Size = New System.Drawing.Size(621, 466)
        Me.cfxGraph.TabIndex = 1
        Me.cfxGraph.ToolBar.Border = CType(1, DravoTec.WinForms.DockBorder)
        Me.cfxGraph.View3D.AngleX = 0
        Me.cfxGraph.View3D.AngleY = 0
        Me.cfxGraph.View3D.Enabled = True
        Me.cfxGraph.View3D.Rotated = True
        Me.cfxGraph.View3D.Shadow = CType(0, DravoTec.WinForms.Shadow)
        '
        'sbtnOK
        '
        Me.sbtnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sbtnOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.sbtnOK.Location = New System.Drawing.Point(705, 535)
        Me.sbtnOK.Name = "sbtnOK"
        Me.sbtnOK.Size = New System.Drawing.Size(75, 23)
        Me.sbtnOK.TabIndex = 0
        Me.sbtnOK.Text = "OK"
        Me.sbtnOK.ToolTip = "Return to main screen"
        '
        'imagesGraphs
        '
        Me.imagesGraphs.ImageSize = New System.Drawing.Size(128, 128)
        Me.imagesGraphs.ImageStream = CType(resources.GetObject("imagesGraphs.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        '
        'picGraph
        '
        Me.picGraph.Location = New System.Drawing.Point(12, 12)
        Me.picGraph.Name = "picGraph"
        Me.picGraph.Size = New System.Drawing.Size(128, 128)
        Me.picGraph.TabIndex = 6
        Me.picGraph.TabStop = False
        '
        'gcPointInfo
        '
        Me.gcPointInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gcPointInfo.AppearanceCaption.Options.UseTextOptions = True
        Me.gcPointInfo.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gcPointInfo.Controls.Add(Me.sbtnEnterManualReadings)
        Me.gcPointInfo.Controls.Add(Me.lcManuallyEnteredPressure)
        Me.gcPointInfo.Controls.Add(Me.sbtnAVCtoMEC)
        Me.gcPointInfo.Controls.Add(Me.sbtnFCCtoMEC)
        Me.gcPointInfo.Controls.Add(Me.sbtnRCCtoMEC)
        Me.gcPointInfo.Controls.Add(Me.sbtnClearMEP)
        Me.gcPointInfo.Controls.Add(Me.sbtnGPtoMEP)
        Me.gcPointInfo.Controls.Add(Me.lcUWI)
        Me.gcPointInfo.Controls.Add(Me.lcNotes)
        Me.gcPointInfo.Controls.Add(Me.lcManuallyEnteredCount)
        Me.gcPointInfo.Controls.Add(Me.lcAcousticVelocityCount)
        Me.gcPointInfo.Controls.Add(Me.lcRollingCalliperCount)
        Me.gcPointInfo.Controls.Add(Me.lcFixedCalliperCount)
        Me.gcPointInfo.Controls.Add(Me.lcReturnTime)
        Me.gcPointInfo.Controls.Add(Me.lcTemperature)
        Me.gcPointInfo.Controls.Add(Me.lcPressure)
        Me.gcPointInfo.Controls.Add(Me.lcShotTime)
        Me.gcPointInfo.Controls.Add(Me.lcShotDate)
        Me.gcPointInfo.Location = New System.Drawing.Point(12, 146)
        Me.gcPointInfo.Name = "gcPointInfo"
        Me.gcPointInfo.Size = New System.Drawing.Size(128, 412)
        Me.gcPointInfo.TabIndex = 4
        Me.gcPointInfo.Text = "Information"
        Me.gcPointInfo.Visible = False
        '
        'sbtnEnterManualReadings
        '
        Me.sbtnEnterManualReadings.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.sbtnEnterManualReadings.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sbtnEnterManualReadings.Appearance.Options.UseFont = True
        Me.sbtnEnterManualReadings.Appearance.Options.UseTextOptions = True
        Me.sbtnEnterManualReadings.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.sbtnEnterManualReadings.ImageIndex = 5
        Me.sbtnEnterManualReadings.ImageList = Me.images16x16
        Me.sbtnEnterManualReadings.ImageLocation = CType(1, DevExpress.XtraEditors.ImageLocation)
        Me.sbtnEnterManualReadings.Location = New System.Drawing.Point(14, 381)
        Me.sbtnEnterManualReadings.Name = "sbtnEnterManualReadings"
        Me.sbtnEnterManualReadings.Size = New System.Drawing.Size(100, 23)
        Me.sbtnEnterManualReadings.TabIndex = 17
        Me.sbtnEnterManualReadings.TabStop = False
        Me.sbtnEnterManualReadings.Text = "Manual..."
        Me.sbtnEnterManualReadings.ToolTip = "Enter manual readings for this shot"
        '
        'images16x16
        '
        Me.images16x16.ImageStream = CType(resources.GetObject("images16x16.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.images16x16.Images.SetKeyName(0, "copy_down_16.png")
        Me.images16x16.Images.SetKeyName(1, "insert_column_a_16.png")
        Me.images16x16.Images.SetKeyName(2, "insert_column_b_16.png")
        Me.images16x16.Images.SetKeyName(3, "insert_column_c_16.png")
        Me.images16x16.Images.SetKeyName(4, "erasure_write_16.png")
        Me.images16x16.Images.SetKeyName(5, "manual_transmission_write_16.png")
        '
        'lcManuallyEnteredPressure
        '
        Me.lcManuallyEnteredPressure.Appearance.Options.UseTextOptions = True
        Me.lcManuallyEnteredPressure.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lcManuallyEnteredPressure.AutoEllipsis = True
        Me.lcManuallyEnteredPressure.AutoSizeMode = CType(1, DevExpress.XtraEditors.LabelAutoSizeMode)
        Me.lcManuallyEnteredPressure.Location = New System.Drawing.Point(14, 101)
        Me.lcManuallyEnteredPressure.Name = "lcManuallyEnteredPressure"
        Me.lcManuallyEnteredPressure.Size = New System.Drawing.Size(100, 13)
        Me.lcManuallyEnteredPressure.TabIndex = 4
        Me.lcManuallyEnteredPressure.Text = "lcManuallyEnteredPressure"
        Me.lcManuallyEnteredPressure.ToolTip = "Manually entered pressure reading"
        '
        'sbtnAVCtoMEC
        '
        Me.sbtnAVCtoMEC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.sbtnAVCtoMEC.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sbtnAVCtoMEC.Appearance.Options.UseFont = True
        Me.sbtnAVCtoMEC.Appearance.Options.UseTextOptions = True
        Me.sbtnAVCtoMEC.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.sbtnAVCtoMEC.ImageIndex = 3
        Me.sbtnAVCtoMEC.ImageList = Me.images16x16
        Me.sbtnAVCtoMEC.ImageLocation = CType(1, DevExpress.XtraEditors.ImageLocation)
        Me.sbtnAVCtoMEC.Location = New System.Drawing.Point(14, 357)
        Me.sbtnAVCtoMEC.Name = "sbtnAVCtoMEC"
        Me.sbtnAVCtoMEC.Size = New System.Drawing.Size(100, 23)
        Me.sbtnAVCtoMEC.TabIndex = 16
        Me.sbtnAVCtoMEC.TabStop = False
        Me.sbtnAVCtoMEC.Text = "AVC -> MEC"
        Me.sbtnAVCtoMEC.ToolTip = "Copy the Acoustic Velocity Count value to the Manually Entered Count column, for " & _
            "this shot"
        Me.sbtnAVCtoMEC.Visible = False
        '
        'sbtnFCCtoMEC
        '
        Me.sbtnFCCtoMEC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.sbtnFCCtoMEC.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sbtnFCCtoMEC.Appearance.Options.UseFont = True
        Me.sbtnFCCtoMEC.Appearance.Options.UseTextOptions = True
        Me.sbtnFCCtoMEC.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.sbtnFCCtoMEC.ImageIndex = 2
        Me.sbtnFCCtoMEC.ImageList = Me.images16x16
        Me.sbtnFCCtoMEC.ImageLocation = CType(1, DevExpress.XtraEditors.ImageLocation)
        Me.sbtnFCCtoMEC.Location = New System.Drawing.Point(14, 333)
        Me.sbtnFCCtoMEC.Name = "sbtnFCCtoMEC"
        Me.sbtnFCCtoMEC.Size = New System.Drawing.Size(100, 23)
        Me.sbtnFCCtoMEC.TabIndex = 15
        Me.sbtnFCCtoMEC.TabStop = False
        Me.sbtnFCCtoMEC.Text = "FCC -> MEC"
        Me.sbtnFCCtoMEC.ToolTip = "Copy the Fixed Calliper Count value to the Manually Entered Count column, for this" & _
            " shot"
        Me.sbtnFCCtoMEC.Visible = False
        '
        'sbtnRCCtoMEC
        '
        Me.sbtnRCCtoMEC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.sbtnRCCtoMEC.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sbtnRCCtoMEC.Appearance.Options.UseFont = True
        Me.sbtnRCCtoMEC.Appearance.Options.UseTextOptions = True
        Me.sbtnRCCtoMEC.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.sbtnRCCtoMEC.ImageIndex = 1
        Me.sbtnRCCtoMEC.ImageList = Me.images16x16
        Me.sbtnRCCtoMEC.ImageLocation = CType(1, DevExpress.XtraEditors.ImageLocation)
        Me.sbtnRCCtoMEC.Location = New System.Drawing.Point(14, 309)
        Me.sbtnRCCtoMEC.Name = "sbtnRCCtoMEC"
        Me.sbtnRCCtoMEC.Size = New System.Drawing.Size(100, 23)
        Me.sbtnRCCtoMEC.TabIndex = 14
        Me.sbtnRCCtoMEC.TabStop = False
        Me.sbtnRCCtoMEC.Text = "RCC -> MEC"
        Me.sbtnRCCtoMEC.ToolTip = "Copy Rolling Calliper Count value to the Manually Entered Count column, for this s" & _
            "hot"
        Me.sbtnRCCtoMEC.Visible = False
        '
        'sbtnClearMEP
        '
        Me.sbtnClearMEP.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.sbtnClearMEP.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sbtnClearMEP.Appearance.Options.UseFont = True
        Me.sbtnClearMEP.Appearance.Options.UseTextOptions = True
        Me.sbtnClearMEP.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.sbtnClearMEP.ImageIndex = 4
        Me.sbtnClearMEP.ImageList = Me.images16x16
        Me.sbtnClearMEP.ImageLocation = CType(1, DevExpress.XtraEditors.ImageLocation)
        Me.sbtnClearMEP.Location = New System.Drawing.Point(14, 285)
        Me.sbtnClearMEP.Name = "sbtnClearMEP"
        Me.sbtnClearMEP.Size = New System.Drawing.Size(100, 23)
        Me.sbtnClearMEP.TabIndex = 13
        Me.sbtnClearMEP.TabStop = False
        Me.sbtnClearMEP.Text = "MEP = 0"
        Me.sbtnClearMEP.ToolTip = "Clear the Manually Entered Pressure value, for this shot"
        Me.sbtnClearMEP.Visible = False
        '
        'sbtnGPtoMEP
        '
        Me.sbtnGPtoMEP.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.sbtnGPtoMEP.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sbtnGPtoMEP.Appearance.Options.UseFont = True
        Me.sbtnGPtoMEP.Appearance.Options.UseTextOptions = True
        Me.sbtnGPtoMEP.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.sbtnGPtoMEP.ImageIndex = 0
        Me.sbtnGPtoMEP.ImageList = Me.images16x16
        Me.sbtnGPtoMEP.ImageLocation = CType(1, DevExpress.XtraEditors.ImageLocation)
        Me.sbtnGPtoMEP.Location = New System.Drawing.Point(14, 261)
        Me.sbtnGPtoMEP.Name = "sbtnGPtoMEP"
        Me.sbtnGPtoMEP.Size = New System.Drawing.Size(100, 23)
        Me.sbtnGPtoMEP.TabIndex = 12
        Me.sbtnGPtoMEP.TabStop = False
        Me.sbtnGPtoMEP.Text = "GP -> MEP"
        Me.sbtnGPtoMEP.ToolTip = "Copy the (ELNOTIX) Gauge Pressure value to the Manually Entered Pressure column, for t" & _
            "his shot"
        Me.sbtnGPtoMEP.Visible = False
        '
        'lcUWI
        '
        Me.lcUWI.Appearance.Options.UseTextOptions = True
        Me.lcUWI.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lcUWI.AutoEllipsis = True
        Me.lcUWI.AutoSizeMode = CType(1, DevExpress.XtraEditors.LabelAutoSizeMode)
        Me.lcUWI.Location = New System.Drawing.Point(14, 25)
        Me.lcUWI.Name = "lcUWI"
        Me.lcUWI.Size = New System.Drawing.Size(100, 13)
        Me.lcUWI.TabIndex = 0
        Me.lcUWI.Text = "lcUWI"
        Me.lcUWI.ToolTip = "Unique Well Identifier"
        '
        'lcNotes
        '
        Me.lcNotes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lcNotes.Appearance.Options.UseTextOptions = True
        Me.lcNotes.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lcNotes.Appearance.TextOptions.WordWrap = CType(2, DevExpress.Utils.WordWrap)
        Me.lcNotes.AutoEllipsis = True
        Me.lcNotes.AutoSizeMode = CType(1, DevExpress.XtraEditors.LabelAutoSizeMode)
        Me.lcNotes.Location = New System.Drawing.Point(14, 234)
        Me.lcNotes.Name = "lcNotes"
        Me.lcNotes.Size = New System.Drawing.Size(100, 33)
        Me.lcNotes.TabIndex = 11
        Me.lcNotes.Text = "lcNotes"
        '
        'lcManuallyEnteredCount
        '
        Me.lcManuallyEnteredCount.Appearance.Options.UseTextOptions = True
        Me.lcManuallyEnteredCount.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lcManuallyEnteredCount.AutoEllipsis = True
        Me.lcManuallyEnteredCount.AutoSizeMode = CType(1, DevExpress.XtraEditors.LabelAutoSizeMode)
        Me.lcManuallyEnteredCount.Location = New System.Drawing.Point(14, 215)
        Me.lcManuallyEnteredCount.Name = "lcManuallyEnteredCount"
        Me.lcManuallyEnteredCount.Size = New System.Drawing.Size(100, 13)
        Me.lcManuallyEnteredCount.TabIndex = 10
        Me.lcManuallyEnteredCount.Text = "lcManuallyEnteredCount"
        Me.lcManuallyEnteredCount.ToolTip = "Manually Entered Count"
        '
        'lcAcousticVelocityCount
        '
        Me.lcAcousticVelocityCount.Appearance.Options.UseTextOptions = True
        Me.lcAcousticVelocityCount.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lcAcousticVelocityCount.AutoEllipsis = True
        Me.lcAcousticVelocityCount.AutoSizeMode = CType(1, DevExpress.XtraEditors.LabelAutoSizeMode)
        Me.lcAcousticVelocityCount.Location = New System.Drawing.Point(14, 196)
        Me.lcAcousticVelocityCount.Name = "lcAcousticVelocityCount"
        Me.lcAcousticVelocityCount.Size = New System.Drawing.Size(100, 13)
        Me.lcAcousticVelocityCount.TabIndex = 9
        Me.lcAcousticVelocityCount.Text = "lcAcousticVelocityCount"
        Me.lcAcousticVelocityCount.ToolTip = "Acoustic Velocity Count"
        '
        'lcRollingCalliperCount
        '
        Me.lcRollingCalliperCount.Appearance.Options.UseTextOptions = True
        Me.lcRollingCalliperCount.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lcRollingCalliperCount.AutoEllipsis = True
        Me.lcRollingCalliperCount.AutoSizeMode = CType(1, DevExpress.XtraEditors.LabelAutoSizeMode)
        Me.lcRollingCalliperCount.Location = New System.Drawing.Point(14, 177)
        Me.lcRollingCalliperCount.Name = "lcRollingCalliperCount"
        Me.lcRollingCalliperCount.Size = New System.Drawing.Size(100, 13)
        Me.lcRollingCalliperCount.TabIndex = 8
        Me.lcRollingCalliperCount.Text = "lcRollingCalliperCount"
        Me.lcRollingCalliperCount.ToolTip = "Rolling Calliper Count"
        '
        'lcFixedCalliperCount
        '
        Me.lcFixedCalliperCount.Appearance.Options.UseTextOptions = True
        Me.lcFixedCalliperCount.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lcFixedCalliperCount.AutoEllipsis = True
        Me.lcFixedCalliperCount.AutoSizeMode = CType(1, DevExpress.XtraEditors.LabelAutoSizeMode)
        Me.lcFixedCalliperCount.Location = New System.Drawing.Point(14, 158)
        Me.lcFixedCalliperCount.Name = "lcFixedCalliperCount"
        Me.lcFixedCalliperCount.Size = New System.Drawing.Size(100, 13)
        Me.lcFixedCalliperCount.TabIndex = 7
        Me.lcFixedCalliperCount.Text = "lcFixedCalliperCount"
        Me.lcFixedCalliperCount.ToolTip = "Fixed Calliper Count"
        '
        'lcReturnTime
        '
        Me.lcReturnTime.Appearance.Options.UseTextOptions = True
        Me.lcReturnTime.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lcReturnTime.AutoEllipsis = True
        Me.lcReturnTime.AutoSizeMode = CType(1, DevExpress.XtraEditors.LabelAutoSizeMode)
        Me.lcReturnTime.Location = New System.Drawing.Point(14, 139)
        Me.lcReturnTime.Name = "lcReturnTime"
        Me.lcReturnTime.Size = New System.Drawing.Size(100, 13)
        Me.lcReturnTime.TabIndex = 6
        Me.lcReturnTime.Text = "lcReturnTime"
        Me.lcReturnTime.ToolTip = "Return Time (Travel Time x 2)"
        '
        'lcTemperature
        '
        Me.lcTemperature.Appearance.Options.UseTextOptions = True
        Me.lcTemperature.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lcTemperature.AutoEllipsis = True
        Me.lcTemperature.AutoSizeMode = CType(1, DevExpress.XtraEditors.LabelAutoSizeMode)
        Me.lcTemperature.Location = New System.Drawing.Point(14, 120)
        Me.lcTemperature.Name = "lcTemperature"
        Me.lcTemperature.Size = New System.Drawing.Size(100, 13)
        Me.lcTemperature.TabIndex = 5
        Me.lcTemperature.Text = "lcTemperature"
        Me.lcTemperature.ToolTip = "ELNOTIX gauge temperature"
        '
        'lcPressure
        '
        Me.lcPressure.Appearance.Options.UseTextOptions = True
        Me.lcPressure.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lcPressure.AutoEllipsis = True
        Me.lcPressure.AutoSizeMode = CType(1, DevExpress.XtraEditors.LabelAutoSizeMode)
        Me.lcPressure.Location = New System.Drawing.Point(14, 82)
        Me.lcPressure.Name = "lcPressure"
        Me.lcPressure.Size = New System.Drawing.Size(100, 13)
        Me.lcPressure.TabIndex = 3
        Me.lcPressure.Text = "lcPressure"
        Me.lcPressure.ToolTip = "ELNOTIX gauge pressure"
        '
        'lcShotTime
        '
        Me.lcShotTime.Appearance.Options.UseTextOptions = True
        Me.lcShotTime.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lcShotTime.AutoEllipsis = True
        Me.lcShotTime.AutoSizeMode = CType(1, DevExpress.XtraEditors.LabelAutoSizeMode)
        Me.lcShotTime.Location = New System.Drawing.Point(14, 63)
        Me.lcShotTime.Name = "lcShotTime"
        Me.lcShotTime.Size = New System.Drawing.Size(100, 13)
        Me.lcShotTime.TabIndex = 2
        Me.lcShotTime.Text = "lcShotTime"
        Me.lcShotTime.ToolTip = "Time of day that shot was taken"
        '
        'lcShotDate
        '
        Me.lcShotDate.Appearance.Options.UseTextOptions = True
        Me.lcShotDate.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lcShotDate.AutoEllipsis = True
        Me.lcShotDate.AutoSizeMode = CType(1, DevExpress.XtraEditors.LabelAutoSizeMode)
        Me.lcShotDate.Location = New System.Drawing.Point(14, 44)
        Me.lcShotDate.Name = "lcShotDate"
        Me.lcShotDate.Size = New System.Drawing.Size(100, 13)
        Me.lcShotDate.TabIndex = 1
        Me.lcShotDate.Text = "lcShotDate"
        Me.lcShotDate.ToolTip = "Date shot was taken"
        '
        'pcViewSeries
        '
        Me.pcViewSeries.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pcViewSeries.Controls.Add(Me.ceditViewSeries6)
        Me.pcViewSeries.Controls.Add(Me.ceditViewSeries5)
        Me.pcViewSeries.Controls.Add(Me.ceditViewSeries4)
        Me.pcViewSeries.Controls.Add(Me.ceditViewSeries3)
        Me.pcViewSeries.Controls.Add(Me.ceditViewSeries2)
        Me.pcViewSeries.Controls.Add(Me.ceditViewSeries1)
        Me.pcViewSeries.Location = New System.Drawing.Point(159, 488)
        Me.pcViewSeries.Name = "pcViewSeries"
        Me.pcViewSeries.Size = New System.Drawing.Size(540, 70)
        Me.pcViewSeries.TabIndex = 2
        '
        'ceditViewSeries6
        '
        Me.ceditViewSeries6.EditValue = True
        Me.ceditViewSeries6.Location = New System.Drawing.Point(367, 38)
        Me.ceditViewSeries6.Name = "ceditViewSeries6"
        Me.ceditViewSeries6.Properties.Caption = "Series 6"
        Me.ceditViewSeries6.Size = New System.Drawing.Size(160, 19)
        Me.ceditViewSeries6.TabIndex = 5
        Me.ceditViewSeries6.Visible = False
        '
        'ceditViewSeries5
        '
        Me.ceditViewSeries5.EditValue = True
        Me.ceditViewSeries5.Location = New System.Drawing.Point(367, 5)
        Me.ceditViewSeries5.Name = "ceditViewSeries5"
        Me.ceditViewSeries5.Properties.Caption = "Series 5"
        Me.ceditViewSeries5.Size = New System.Drawing.Size(160, 19)
        Me.ceditViewSeries5.TabIndex = 4
        Me.ceditViewSeries5.Visible = False
        '
        'ceditViewSeries4
        '
        Me.ceditViewSeries4.EditValue = True
        Me.ceditViewSeries4.Location = New System.Drawing.Point(186, 38)
        Me.ceditViewSeries4.Name = "ceditViewSeries4"
        Me.ceditViewSeries4.Properties.Caption = "Series 4"
        Me.ceditViewSeries4.Size = New System.Drawing.Size(160, 19)
        Me.ceditViewSeries4.TabIndex = 3
        Me.ceditViewSeries4.Visible = False
        '
        'ceditViewSeries3
        '
        Me.ceditViewSeries3.EditValue = True
        Me.ceditViewSeries3.Location = New System.Drawing.Point(186, 5)
        Me.ceditViewSeries3.Name = "ceditViewSeries3"
        Me.ceditViewSeries3.Properties.Caption = "Series 3"
        Me.ceditViewSeries3.Size = New System.Drawing.Size(160, 19)
        Me.ceditViewSeries3.TabIndex = 2
        Me.ceditViewSeries3.Visible = False
        '
        'ceditViewSeries2
        '
        Me.ceditViewSeries2.EditValue = True
        Me.ceditViewSeries2.Location = New System.Drawing.Point(5, 38)
        Me.ceditViewSeries2.Name = "ceditViewSeries2"
        Me.ceditViewSeries2.Properties.Caption = "Series 2"
        Me.ceditViewSeries2.Size = New System.Drawing.Size(160, 19)
        Me.ceditViewSeries2.TabIndex = 1
        Me.ceditViewSeries2.Visible = False
        '
        'ceditViewSeries1
        '
        Me.ceditViewSeries1.EditValue = True
        Me.ceditViewSeries1.Location = New System.Drawing.Point(5, 5)
        Me.ceditViewSeries1.Name = "ceditViewSeries1"
        Me.ceditViewSeries1.Properties.Caption = "Series 1"
        Me.ceditViewSeries1.Size = New System.Drawing.Size(160, 19)
        Me.ceditViewSeries1.TabIndex = 0
        Me.ceditViewSeries1.Visible = False
        '
        'sbtnPrintPreview
        '
        Me.sbtnPrintPreview.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sbtnPrintPreview.Location = New System.Drawing.Point(705, 488)
        Me.sbtnPrintPreview.Name = "sbtnPrintPreview"
        Me.sbtnPrintPreview.Size = New System.Drawing.Size(75, 23)
        Me.sbtnPrintPreview.TabIndex = 3
        Me.sbtnPrintPreview.Text = "Preview..."
        Me.sbtnPrintPreview.ToolTip = "Print preview the plot..."
        '
        'dxfrmGraph
        '
        Me.AcceptButton = Me.sbtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CancelButton = Me.sbtnOK
        Me.ClientSize = New System.Drawing.Size(792, 570)
        Me.ControlBox = False
        Me.Controls.Add(Me.sbtnPrintPreview)
        Me.Controls.Add(Me.pcViewSeries)
        Me.Controls.Add(Me.gcPointInfo)
        Me.Controls.Add(Me.picGraph)
        Me.Controls.Add(Me.sbtnOK)
        Me.Controls.Add(Me.cfxGraph)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "dxfrmGraph"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Graph"
        CType(Me.cfxGraph, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imagesGraphs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGraph, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcPointInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcPointInfo.ResumeLayout(False)
        CType(Me.images16x16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pcViewSeries, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pcViewSeries.ResumeLayout(False)
        CType(Me.ceditViewSeries6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceditViewSeries5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceditViewSeries4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceditViewSeries3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceditViewSeries2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceditViewSeries1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cfxGraph As DravoTec.WinForms.Chart
    Friend WithEvents sbtnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents imagesGraphs As DevExpress.Utils.ImageCollection
    Friend WithEvents picGraph As System.Windows.Forms.PictureBox
    Friend WithEvents gcPointInfo As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lcPressure As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcShotTime As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcShotDate As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcManuallyEnteredCount As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcAcousticVelocityCount As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcRollingCalliperCount As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcFixedCalliperCount As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcReturnTime As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcTemperature As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcNotes As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcUWI As DevExpress.XtraEditors.LabelControl
    Friend WithEvents pcViewSeries As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ceditViewSeries6 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ceditViewSeries5 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ceditViewSeries4 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ceditViewSeries3 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ceditViewSeries2 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ceditViewSeries1 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents sbtnPrintPreview As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbtnGPtoMEP As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents images16x16 As DevExpress.Utils.ImageCollection
    Friend WithEvents sbtnAVCtoMEC As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbtnFCCtoMEC As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbtnRCCtoMEC As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbtnClearMEP As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lcManuallyEnteredPressure As DevExpress.XtraEditors.LabelControl
    Friend WithEvents sbtnEnterManualReadings As DevExpress.XtraEditors.SimpleButton
End Class
