<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dxfrmStripChartPrintOptions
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
        Me.seditStripsPerPage = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.seditSecondsPerStrip = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.seditOverlapSeconds = New DevExpress.XtraEditors.SpinEdit()
        Me.sbtnOK = New DevExpress.XtraEditors.SimpleButton()
        Me.sbtnCancel = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.seditStripsPerPage.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seditSecondsPerStrip.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seditOverlapSeconds.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(12, 15)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(150, 13)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Strips per page:"
        '
        'seditStripsPerPage
        '
        Me.seditStripsPerPage.EditValue = New Decimal(New Integer() {4, 0, 0, 0})
        Me.seditStripsPerPage.Location = New System.Drawing.Point(182, 12)
        Me.seditStripsPerPage.Name = "seditStripsPerPage"
        Me.seditStripsPerPage.Properties.MaxValue = New Decimal(New Integer() {10, 0, 0, 0})
        Me.seditStripsPerPage.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.seditStripsPerPage.Size = New System.Drawing.Size(80, 20)
        Me.seditStripsPerPage.TabIndex = 1
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(12, 41)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(150, 13)
        Me.LabelControl2.TabIndex = 2
        Me.LabelControl2.Text = "Seconds per strip:"
        '
        'seditSecondsPerStrip
        '
        Me.seditSecondsPerStrip.EditValue = New Decimal(New Integer() {15, 0, 0, 65536})
        Me.seditSecondsPerStrip.Location = New System.Drawing.Point(182, 38)
        Me.seditSecondsPerStrip.Name = "seditSecondsPerStrip"
        Me.seditSecondsPerStrip.Properties.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.seditSecondsPerStrip.Properties.MaxValue = New Decimal(New Integer() {33, 0, 0, 0})
        Me.seditSecondsPerStrip.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.seditSecondsPerStrip.Size = New System.Drawing.Size(80, 20)
        Me.seditSecondsPerStrip.TabIndex = 3
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(12, 67)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(150, 13)
        Me.LabelControl3.TabIndex = 4
        Me.LabelControl3.Text = "Overlap between strips (seconds):"
        '
        'seditOverlapSeconds
        '
        Me.seditOverlapSeconds.EditValue = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.seditOverlapSeconds.Location = New System.Drawing.Point(182, 64)
        Me.seditOverlapSeconds.Name = "seditOverlapSeconds"
        Me.seditOverlapSeconds.Properties.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.seditOverlapSeconds.Properties.MaxValue = New Decimal(New Integer() {5, 0, 0, 0})
        Me.seditOverlapSeconds.Size = New System.Drawing.Size(80, 20)
        Me.seditOverlapSeconds.TabIndex = 5
        '
        'sbtnOK
        '
        Me.sbtnOK.Location = New System.Drawing.Point(187, 102)
        Me.sbtnOK.Name = "sbtnOK"
        Me.sbtnOK.Size = New System.Drawing.Size(75, 23)
        Me.sbtnOK.TabIndex = 7
        Me.sbtnOK.Text = "OK"
        '
        'sbtnCancel
        '
        Me.sbtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.sbtnCancel.Location = New System.Drawing.Point(106, 102)
        Me.sbtnCancel.Name = "sbtnCancel"
        Me.sbtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.sbtnCancel.TabIndex = 6
        Me.sbtnCancel.Text = "&Cancel"
        '
        'dxfrmStripChartPrintOptions
        '
        Me.AcceptButton = Me.sbtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.sbtnCancel
        Me.ClientSize = New System.Drawing.Size(274, 137)
        Me.ControlBox = False
        Me.Controls.Add(Me.sbtnCancel)
        Me.Controls.Add(Me.sbtnOK)
        Me.Controls.Add(Me.seditOverlapSeconds)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.seditSecondsPerStrip)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.seditStripsPerPage)
        Me.Controls.Add(Me.LabelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "dxfrmStripChartPrintOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Strip Chart Print Options"
        CType(Me.seditStripsPerPage.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.seditSecondsPerStrip.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.seditOverlapSeconds.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents seditStripsPerPage As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents seditSecondsPerStrip As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents seditOverlapSeconds As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents sbtnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbtnCancel As DevExpress.XtraEditors.SimpleButton
End Class
