<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dxfrmDetectStartOptions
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
        Me.rgDetectionMethod = New DevExpress.XtraEditors.RadioGroup()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.seditStartWindow = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.seditFixedLocation = New DevExpress.XtraEditors.SpinEdit()
        Me.sbtnOK = New DevExpress.XtraEditors.SimpleButton()
        Me.sbtnCancel = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.rgDetectionMethod.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seditStartWindow.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seditFixedLocation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rgDetectionMethod
        '
        Me.rgDetectionMethod.EditValue = "FIRSTPOINT"
        Me.rgDetectionMethod.Location = New System.Drawing.Point(12, 12)
        Me.rgDetectionMethod.Name = "rgDetectionMethod"
        Me.rgDetectionMethod.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("FIRSTPOINT", "First sample of the shot"), New DevExpress.XtraEditors.Controls.RadioGroupItem("LOUDESTNOISE", "Loudest noise within the start window"), New DevExpress.XtraEditors.Controls.RadioGroupItem("FIXEDLOCATION", "Fixed location")})
        Me.rgDetectionMethod.Size = New System.Drawing.Size(330, 84)
        Me.rgDetectionMethod.TabIndex = 0
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(12, 111)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(160, 13)
        Me.LabelControl1.TabIndex = 1
        Me.LabelControl1.Text = "Start window (seconds):"
        '
        'seditStartWindow
        '
        Me.seditStartWindow.EditValue = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.seditStartWindow.Location = New System.Drawing.Point(242, 108)
        Me.seditStartWindow.Name = "seditStartWindow"
        Me.seditStartWindow.Properties.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.seditStartWindow.Properties.MaxValue = New Decimal(New Integer() {5, 0, 0, 0})
        Me.seditStartWindow.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.seditStartWindow.Size = New System.Drawing.Size(100, 20)
        Me.seditStartWindow.TabIndex = 2
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(12, 137)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(160, 13)
        Me.LabelControl2.TabIndex = 3
        Me.LabelControl2.Text = "Fixed location (seconds):"
        '
        'seditFixedLocation
        '
        Me.seditFixedLocation.EditValue = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.seditFixedLocation.Location = New System.Drawing.Point(242, 134)
        Me.seditFixedLocation.Name = "seditFixedLocation"
        Me.seditFixedLocation.Properties.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.seditFixedLocation.Properties.MaxValue = New Decimal(New Integer() {30, 0, 0, 0})
        Me.seditFixedLocation.Size = New System.Drawing.Size(100, 20)
        Me.seditFixedLocation.TabIndex = 4
        '
        'sbtnOK
        '
        Me.sbtnOK.Location = New System.Drawing.Point(267, 172)
        Me.sbtnOK.Name = "sbtnOK"
        Me.sbtnOK.Size = New System.Drawing.Size(75, 23)
        Me.sbtnOK.TabIndex = 6
        Me.sbtnOK.Text = "OK"
        '
        'sbtnCancel
        '
        Me.sbtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.sbtnCancel.Location = New System.Drawing.Point(186, 172)
        Me.sbtnCancel.Name = "sbtnCancel"
        Me.sbtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.sbtnCancel.TabIndex = 5
        Me.sbtnCancel.Text = "&Cancel"
        '
        'dxfrmDetectStartOptions
        '
        Me.AcceptButton = Me.sbtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.sbtnCancel
        Me.ClientSize = New System.Drawing.Size(354, 207)
        Me.ControlBox = False
        Me.Controls.Add(Me.sbtnCancel)
        Me.Controls.Add(Me.sbtnOK)
        Me.Controls.Add(Me.seditFixedLocation)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.seditStartWindow)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.rgDetectionMethod)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "dxfrmDetectStartOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Start Detection Options"
        CType(Me.rgDetectionMethod.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.seditStartWindow.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.seditFixedLocation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rgDetectionMethod As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents seditStartWindow As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents seditFixedLocation As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents sbtnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbtnCancel As DevExpress.XtraEditors.SimpleButton
End Class
