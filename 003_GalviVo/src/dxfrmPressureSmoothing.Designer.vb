<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dxfrmPressureSmoothing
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
        Dim SeriesAttributes1 As DravoTec.WinForms.SeriesAttributes = New DravoTec.WinForms.SeriesAttributes()
        Dim SeriesAttributes2 As DravoTec.WinForms.SeriesAttributes = New DravoTec.WinForms.SeriesAttributes()
        Me.cfxSmoothing = New DravoTec.WinForms.Chart()
        Me.pcOptions = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.seditFitOrder = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.seditSigmaAtWindowEnd = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.seditMinPointsToUseCount = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.seditMinPointsToUseFraction = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.seditMinWindowSizeRange = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.seditMinWindowSizeFraction = New DevExpress.XtraEditors.SpinEdit()
        Me.ceditForceEqualSides = New DevExpress.XtraEditors.CheckEdit()
        Me.ceditSmoothValues = New DevExpress.XtraEditors.CheckEdit()
        Me.sbtnUpdatePlot = New DevExpress.XtraEditors.SimpleButton()
        Me.sbtnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.sbtnOK = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.cfxSmoothing, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pcOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pcOptions.SuspendLayout()
        CType(Me.seditFitOrder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seditSigmaAtWindowEnd.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seditMinPointsToUseCount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seditMinPointsToUseFraction.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seditMinWindowSizeRange.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seditMinWindowSizeFraction.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceditForceEqualSides.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceditSmoothValues.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cfxSmoothing
        '
        Me.cfxSmoothing.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cfxSmoothing.AxisX.LabelsFormat.Decimals = 1
        Me.cfxSmoothing.AxisX.Title.Text = "Hours"
        Me.cfxSmoothing.AxisY.Title.Text = "kPag"
        Me.cfxSmoothing.LegendBox.Visible = False
        Me.cfxSmoothing.Location = New System.Drawing.Point(12, 12)
        Me.cfxSmoothing.Name = "cfxSmoothing"
        Me.cfxSmoothing.PlotAreaMargin.Bottom = 50
        Me.cfxSmoothing.PlotAreaMargin.Left = 75
        Me.cfxSmoothing.PlotAreaMargin.Right = 25
        Me.cfxSmoothing.PlotAreaMargin.Top = 25
        SeriesAttributes1.Text = "Pressure"
        SeriesAttributes2.Color = System.Drawing.Color.Red
        SeriesAttributes2.Line.Width = CType(2, Short)
        SeriesAttributes2.MarkerShape = DravoTec.WinForms.MarkerShape.None
        SeriesAttributes2.Text = "Smoothed"
        Me.cfxSmoothing.Series.AddRange(New DravoTec.WinForms.SeriesAttributes() {SeriesAttributes1, SeriesAttributes2})
        Me.cfxSmoothing.Size = New System.Drawing.Size(620, 516)
        Me.cfxSmoothing.TabIndex = 0
        '
        'pcOptions
        '
        Me.pcOptions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pcOptions.Controls.Add(Me.sbtnUpdatePlot)
        Me.pcOptions.Controls.Add(Me.ceditSmoothValues)
        Me.pcOptions.Controls.Add(Me.ceditForceEqualSides)
        Me.pcOptions.Controls.Add(Me.LabelControl6)
        Me.pcOptions.Controls.Add(Me.seditMinWindowSizeFraction)
        Me.pcOptions.Controls.Add(Me.LabelControl5)
        Me.pcOptions.Controls.Add(Me.seditMinWindowSizeRange)
        Me.pcOptions.Controls.Add(Me.LabelControl4)
        Me.pcOptions.Controls.Add(Me.seditMinPointsToUseFraction)
        Me.pcOptions.Controls.Add(Me.LabelControl3)
        Me.pcOptions.Controls.Add(Me.seditMinPointsToUseCount)
        Me.pcOptions.Controls.Add(Me.LabelControl2)
        Me.pcOptions.Controls.Add(Me.seditSigmaAtWindowEnd)
        Me.pcOptions.Controls.Add(Me.LabelControl1)
        Me.pcOptions.Controls.Add(Me.seditFitOrder)
        Me.pcOptions.Location = New System.Drawing.Point(644, 12)
        Me.pcOptions.Name = "pcOptions"
        Me.pcOptions.Size = New System.Drawing.Size(248, 480)
        Me.pcOptions.TabIndex = 1
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(10, 10)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(230, 13)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Fit order (degree of the polynomial):"
        '
        'seditFitOrder
        '
        Me.seditFitOrder.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.seditFitOrder.Location = New System.Drawing.Point(10, 27)
        Me.seditFitOrder.Name = "seditFitOrder"
        Me.seditFitOrder.Properties.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.seditFitOrder.Properties.MaxValue = New Decimal(New Integer() {5, 0, 0, 0})
        Me.seditFitOrder.Size = New System.Drawing.Size(100, 20)
        Me.seditFitOrder.TabIndex = 1
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(10, 56)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(230, 13)
        Me.LabelControl2.TabIndex = 2
        Me.LabelControl2.Text = "Standard deviations at the window's end:"
        '
        'seditSigmaAtWindowEnd
        '
        Me.seditSigmaAtWindowEnd.EditValue = New Decimal(New Integer() {17, 0, 0, 65536})
        Me.seditSigmaAtWindowEnd.Location = New System.Drawing.Point(10, 73)
        Me.seditSigmaAtWindowEnd.Name = "seditSigmaAtWindowEnd"
        Me.seditSigmaAtWindowEnd.Properties.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.seditSigmaAtWindowEnd.Properties.MaxValue = New Decimal(New Integer() {5, 0, 0, 0})
        Me.seditSigmaAtWindowEnd.Size = New System.Drawing.Size(100, 20)
        Me.seditSigmaAtWindowEnd.TabIndex = 3
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(10, 102)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(230, 13)
        Me.LabelControl3.TabIndex = 4
        Me.LabelControl3.Text = "Fewest shots in a window:"
        '
        'seditMinPointsToUseCount
        '
        Me.seditMinPointsToUseCount.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.seditMinPointsToUseCount.Location = New System.Drawing.Point(10, 119)
        Me.seditMinPointsToUseCount.Name = "seditMinPointsToUseCount"
        Me.seditMinPointsToUseCount.Properties.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.seditMinPointsToUseCount.Properties.MaxValue = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.seditMinPointsToUseCount.Size = New System.Drawing.Size(100, 20)
        Me.seditMinPointsToUseCount.TabIndex = 5
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(10, 148)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(230, 13)
        Me.LabelControl4.TabIndex = 6
        Me.LabelControl4.Text = "Fewest shots in a window (fraction of all):"
        '
        'seditMinPointsToUseFraction
        '
        Me.seditMinPointsToUseFraction.EditValue = New Decimal(New Integer() {15, 0, 0, 131072})
        Me.seditMinPointsToUseFraction.Location = New System.Drawing.Point(10, 165)
        Me.seditMinPointsToUseFraction.Name = "seditMinPointsToUseFraction"
        Me.seditMinPointsToUseFraction.Properties.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.seditMinPointsToUseFraction.Properties.MaxValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.seditMinPointsToUseFraction.Size = New System.Drawing.Size(100, 20)
        Me.seditMinPointsToUseFraction.TabIndex = 7
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(10, 194)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(230, 13)
        Me.LabelControl5.TabIndex = 8
        Me.LabelControl5.Text = "Narrowest window (hours):"
        '
        'seditMinWindowSizeRange
        '
        Me.seditMinWindowSizeRange.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.seditMinWindowSizeRange.Location = New System.Drawing.Point(10, 211)
        Me.seditMinWindowSizeRange.Name = "seditMinWindowSizeRange"
        Me.seditMinWindowSizeRange.Properties.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.seditMinWindowSizeRange.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.seditMinWindowSizeRange.Size = New System.Drawing.Size(100, 20)
        Me.seditMinWindowSizeRange.TabIndex = 9
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(10, 240)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(230, 13)
        Me.LabelControl6.TabIndex = 10
        Me.LabelControl6.Text = "Narrowest window (fraction of the time range):"
        '
        'seditMinWindowSizeFraction
        '
        Me.seditMinWindowSizeFraction.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.seditMinWindowSizeFraction.Location = New System.Drawing.Point(10, 257)
        Me.seditMinWindowSizeFraction.Name = "seditMinWindowSizeFraction"
        Me.seditMinWindowSizeFraction.Properties.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.seditMinWindowSizeFraction.Properties.MaxValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.seditMinWindowSizeFraction.Size = New System.Drawing.Size(100, 20)
        Me.seditMinWindowSizeFraction.TabIndex = 11
        '
        'ceditForceEqualSides
        '
        Me.ceditForceEqualSides.Location = New System.Drawing.Point(8, 286)
        Me.ceditForceEqualSides.Name = "ceditForceEqualSides"
        Me.ceditForceEqualSides.Properties.Caption = "As many shots on each side"
        Me.ceditForceEqualSides.Size = New System.Drawing.Size(230, 19)
        Me.ceditForceEqualSides.TabIndex = 12
        '
        'ceditSmoothValues
        '
        Me.ceditSmoothValues.Location = New System.Drawing.Point(8, 312)
        Me.ceditSmoothValues.Name = "ceditSmoothValues"
        Me.ceditSmoothValues.Properties.Caption = "Smooth the values"
        Me.ceditSmoothValues.Size = New System.Drawing.Size(230, 19)
        Me.ceditSmoothValues.TabIndex = 13
        '
        'sbtnUpdatePlot
        '
        Me.sbtnUpdatePlot.Location = New System.Drawing.Point(10, 346)
        Me.sbtnUpdatePlot.Name = "sbtnUpdatePlot"
        Me.sbtnUpdatePlot.Size = New System.Drawing.Size(100, 23)
        Me.sbtnUpdatePlot.TabIndex = 14
        Me.sbtnUpdatePlot.Text = "&Update Plot"
        '
        'sbtnCancel
        '
        Me.sbtnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sbtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.sbtnCancel.Location = New System.Drawing.Point(736, 505)
        Me.sbtnCancel.Name = "sbtnCancel"
        Me.sbtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.sbtnCancel.TabIndex = 2
        Me.sbtnCancel.Text = "&Cancel"
        '
        'sbtnOK
        '
        Me.sbtnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sbtnOK.Location = New System.Drawing.Point(817, 505)
        Me.sbtnOK.Name = "sbtnOK"
        Me.sbtnOK.Size = New System.Drawing.Size(75, 23)
        Me.sbtnOK.TabIndex = 3
        Me.sbtnOK.Text = "OK"
        '
        'dxfrmPressureSmoothing
        '
        Me.AcceptButton = Me.sbtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.sbtnCancel
        Me.ClientSize = New System.Drawing.Size(904, 540)
        Me.ControlBox = False
        Me.Controls.Add(Me.sbtnOK)
        Me.Controls.Add(Me.sbtnCancel)
        Me.Controls.Add(Me.pcOptions)
        Me.Controls.Add(Me.cfxSmoothing)
        Me.MinimumSize = New System.Drawing.Size(700, 500)
        Me.Name = "dxfrmPressureSmoothing"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Pressure Smoothing"
        CType(Me.cfxSmoothing, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.seditFitOrder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.seditSigmaAtWindowEnd.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.seditMinPointsToUseCount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.seditMinPointsToUseFraction.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.seditMinWindowSizeRange.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.seditMinWindowSizeFraction.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceditForceEqualSides.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceditSmoothValues.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pcOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pcOptions.ResumeLayout(False)
        Me.pcOptions.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cfxSmoothing As DravoTec.WinForms.Chart
    Friend WithEvents pcOptions As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents seditFitOrder As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents seditSigmaAtWindowEnd As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents seditMinPointsToUseCount As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents seditMinPointsToUseFraction As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents seditMinWindowSizeRange As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents seditMinWindowSizeFraction As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents ceditForceEqualSides As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ceditSmoothValues As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents sbtnUpdatePlot As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbtnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbtnOK As DevExpress.XtraEditors.SimpleButton
End Class
