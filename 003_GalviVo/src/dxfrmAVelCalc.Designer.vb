<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dxfrmAVelCalc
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
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.seditReturnTime = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.seditWellheadPressure = New DevExpress.XtraEditors.SpinEdit()
        Me.sbtnGaugePressure = New DevExpress.XtraEditors.SimpleButton()
        Me.sbtnManualPressure = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.seditGasSpecificGravity = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.seditWellheadTemperature = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.seditAverageJointLength = New DevExpress.XtraEditors.SpinEdit()
        Me.lcResult = New DevExpress.XtraEditors.LabelControl()
        Me.sbtnCalculate = New DevExpress.XtraEditors.SimpleButton()
        Me.sbtnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.sbtnOK = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.seditReturnTime.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seditWellheadPressure.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seditGasSpecificGravity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seditWellheadTemperature.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seditAverageJointLength.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(12, 15)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(170, 13)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Return time (seconds):"
        '
        'seditReturnTime
        '
        Me.seditReturnTime.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.seditReturnTime.Location = New System.Drawing.Point(190, 12)
        Me.seditReturnTime.Name = "seditReturnTime"
        Me.seditReturnTime.Properties.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.seditReturnTime.Properties.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.seditReturnTime.Size = New System.Drawing.Size(90, 20)
        Me.seditReturnTime.TabIndex = 1
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(12, 41)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(170, 13)
        Me.LabelControl2.TabIndex = 2
        Me.LabelControl2.Text = "Wellhead pressure (kPag):"
        '
        'seditWellheadPressure
        '
        Me.seditWellheadPressure.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.seditWellheadPressure.Location = New System.Drawing.Point(190, 38)
        Me.seditWellheadPressure.Name = "seditWellheadPressure"
        Me.seditWellheadPressure.Properties.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.seditWellheadPressure.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.seditWellheadPressure.Properties.MinValue = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.seditWellheadPressure.Size = New System.Drawing.Size(90, 20)
        Me.seditWellheadPressure.TabIndex = 3
        '
        'sbtnGaugePressure
        '
        Me.sbtnGaugePressure.Location = New System.Drawing.Point(290, 37)
        Me.sbtnGaugePressure.Name = "sbtnGaugePressure"
        Me.sbtnGaugePressure.Size = New System.Drawing.Size(60, 22)
        Me.sbtnGaugePressure.TabIndex = 4
        Me.sbtnGaugePressure.Text = "Gauge"
        Me.sbtnGaugePressure.ToolTip = "Use the gauge pressure"
        '
        'sbtnManualPressure
        '
        Me.sbtnManualPressure.Location = New System.Drawing.Point(356, 37)
        Me.sbtnManualPressure.Name = "sbtnManualPressure"
        Me.sbtnManualPressure.Size = New System.Drawing.Size(60, 22)
        Me.sbtnManualPressure.TabIndex = 5
        Me.sbtnManualPressure.Text = "Manual"
        Me.sbtnManualPressure.ToolTip = "Use the manually entered pressure"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(12, 67)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(170, 13)
        Me.LabelControl3.TabIndex = 6
        Me.LabelControl3.Text = "Gas specific gravity:"
        '
        'seditGasSpecificGravity
        '
        Me.seditGasSpecificGravity.EditValue = New Decimal(New Integer() {7, 0, 0, 65536})
        Me.seditGasSpecificGravity.Location = New System.Drawing.Point(190, 64)
        Me.seditGasSpecificGravity.Name = "seditGasSpecificGravity"
        Me.seditGasSpecificGravity.Properties.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.seditGasSpecificGravity.Properties.MaxValue = New Decimal(New Integer() {3, 0, 0, 0})
        Me.seditGasSpecificGravity.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.seditGasSpecificGravity.Size = New System.Drawing.Size(90, 20)
        Me.seditGasSpecificGravity.TabIndex = 7
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(12, 93)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(170, 13)
        Me.LabelControl4.TabIndex = 8
        Me.LabelControl4.Text = "Wellhead temperature (°C):"
        '
        'seditWellheadTemperature
        '
        Me.seditWellheadTemperature.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.seditWellheadTemperature.Location = New System.Drawing.Point(190, 90)
        Me.seditWellheadTemperature.Name = "seditWellheadTemperature"
        Me.seditWellheadTemperature.Properties.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.seditWellheadTemperature.Properties.MaxValue = New Decimal(New Integer() {150, 0, 0, 0})
        Me.seditWellheadTemperature.Properties.MinValue = New Decimal(New Integer() {50, 0, 0, -2147483648})
        Me.seditWellheadTemperature.Size = New System.Drawing.Size(90, 20)
        Me.seditWellheadTemperature.TabIndex = 9
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(12, 119)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(170, 13)
        Me.LabelControl5.TabIndex = 10
        Me.LabelControl5.Text = "Average joint length (m):"
        '
        'seditAverageJointLength
        '
        Me.seditAverageJointLength.EditValue = New Decimal(New Integer() {95, 0, 0, 65536})
        Me.seditAverageJointLength.Location = New System.Drawing.Point(190, 116)
        Me.seditAverageJointLength.Name = "seditAverageJointLength"
        Me.seditAverageJointLength.Properties.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.seditAverageJointLength.Properties.MaxValue = New Decimal(New Integer() {20, 0, 0, 0})
        Me.seditAverageJointLength.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.seditAverageJointLength.Size = New System.Drawing.Size(90, 20)
        Me.seditAverageJointLength.TabIndex = 11
        '
        'lcResult
        '
        Me.lcResult.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lcResult.Location = New System.Drawing.Point(12, 148)
        Me.lcResult.Name = "lcResult"
        Me.lcResult.Size = New System.Drawing.Size(404, 32)
        Me.lcResult.TabIndex = 12
        '
        'sbtnCalculate
        '
        Me.sbtnCalculate.Location = New System.Drawing.Point(12, 190)
        Me.sbtnCalculate.Name = "sbtnCalculate"
        Me.sbtnCalculate.Size = New System.Drawing.Size(75, 23)
        Me.sbtnCalculate.TabIndex = 13
        Me.sbtnCalculate.Text = "C&alculate"
        '
        'sbtnCancel
        '
        Me.sbtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.sbtnCancel.Location = New System.Drawing.Point(260, 190)
        Me.sbtnCancel.Name = "sbtnCancel"
        Me.sbtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.sbtnCancel.TabIndex = 14
        Me.sbtnCancel.Text = "&Cancel"
        '
        'sbtnOK
        '
        Me.sbtnOK.Location = New System.Drawing.Point(341, 190)
        Me.sbtnOK.Name = "sbtnOK"
        Me.sbtnOK.Size = New System.Drawing.Size(75, 23)
        Me.sbtnOK.TabIndex = 15
        Me.sbtnOK.Text = "OK"
        '
        'dxfrmAVelCalc
        '
        Me.AcceptButton = Me.sbtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.sbtnCancel
        Me.ClientSize = New System.Drawing.Size(428, 225)
        Me.ControlBox = False
        Me.Controls.Add(Me.sbtnOK)
        Me.Controls.Add(Me.sbtnCancel)
        Me.Controls.Add(Me.sbtnCalculate)
        Me.Controls.Add(Me.lcResult)
        Me.Controls.Add(Me.seditAverageJointLength)
        Me.Controls.Add(Me.LabelControl5)
        Me.Controls.Add(Me.seditWellheadTemperature)
        Me.Controls.Add(Me.LabelControl4)
        Me.Controls.Add(Me.seditGasSpecificGravity)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.sbtnManualPressure)
        Me.Controls.Add(Me.sbtnGaugePressure)
        Me.Controls.Add(Me.seditWellheadPressure)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.seditReturnTime)
        Me.Controls.Add(Me.LabelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "dxfrmAVelCalc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Acoustic Velocity Count"
        CType(Me.seditReturnTime.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.seditWellheadPressure.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.seditGasSpecificGravity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.seditWellheadTemperature.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.seditAverageJointLength.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents seditReturnTime As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents seditWellheadPressure As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents sbtnGaugePressure As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbtnManualPressure As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents seditGasSpecificGravity As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents seditWellheadTemperature As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents seditAverageJointLength As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents lcResult As DevExpress.XtraEditors.LabelControl
    Friend WithEvents sbtnCalculate As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbtnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbtnOK As DevExpress.XtraEditors.SimpleButton
End Class
