<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dxfrmChooseFilter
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
        Me.rgFilterChoice = New DevExpress.XtraEditors.RadioGroup()
        Me.sbtnOK = New DevExpress.XtraEditors.SimpleButton()
        Me.sbtnCancel = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.rgFilterChoice.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rgFilterChoice
        '
        Me.rgFilterChoice.EditValue = "BP201PTS 13-21"
        Me.rgFilterChoice.Location = New System.Drawing.Point(12, 12)
        Me.rgFilterChoice.Name = "rgFilterChoice"
        Me.rgFilterChoice.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("BP201PTS 13-21", "201-point band-pass 13-21"), New DevExpress.XtraEditors.Controls.RadioGroupItem("BP201PTS 10-18", "201-point band-pass 10-18"), New DevExpress.XtraEditors.Controls.RadioGroupItem("BP201PTS 04-12", "201-point band-pass 04-12"), New DevExpress.XtraEditors.Controls.RadioGroupItem("BP201PTS 06-10", "201-point band-pass 06-10"), New DevExpress.XtraEditors.Controls.RadioGroupItem("BP201PTS 03-13", "201-point band-pass 03-13"), New DevExpress.XtraEditors.Controls.RadioGroupItem("BP201PTS 02-14", "201-point band-pass 02-14"), New DevExpress.XtraEditors.Controls.RadioGroupItem("BP201PTS 15-19", "201-point band-pass 15-19"), New DevExpress.XtraEditors.Controls.RadioGroupItem("BP201PTS 05-11", "201-point band-pass 05-11"), New DevExpress.XtraEditors.Controls.RadioGroupItem("BP201PTS 03-11", "201-point band-pass 03-11"), New DevExpress.XtraEditors.Controls.RadioGroupItem("BP201PTS 05-13", "201-point band-pass 05-13"), New DevExpress.XtraEditors.Controls.RadioGroupItem("BP201PTS 05-12", "201-point band-pass 05-12"), New DevExpress.XtraEditors.Controls.RadioGroupItem("BP501PTS 04-12", "501-point band-pass 04-12"), New DevExpress.XtraEditors.Controls.RadioGroupItem("BP501PTS 13-21", "501-point band-pass 13-21")})
        Me.rgFilterChoice.Size = New System.Drawing.Size(236, 312)
        Me.rgFilterChoice.TabIndex = 0
        '
        'sbtnOK
        '
        Me.sbtnOK.Location = New System.Drawing.Point(173, 336)
        Me.sbtnOK.Name = "sbtnOK"
        Me.sbtnOK.Size = New System.Drawing.Size(75, 23)
        Me.sbtnOK.TabIndex = 2
        Me.sbtnOK.Text = "OK"
        '
        'sbtnCancel
        '
        Me.sbtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.sbtnCancel.Location = New System.Drawing.Point(92, 336)
        Me.sbtnCancel.Name = "sbtnCancel"
        Me.sbtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.sbtnCancel.TabIndex = 1
        Me.sbtnCancel.Text = "&Cancel"
        '
        'dxfrmChooseFilter
        '
        Me.AcceptButton = Me.sbtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.sbtnCancel
        Me.ClientSize = New System.Drawing.Size(260, 371)
        Me.ControlBox = False
        Me.Controls.Add(Me.sbtnCancel)
        Me.Controls.Add(Me.sbtnOK)
        Me.Controls.Add(Me.rgFilterChoice)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "dxfrmChooseFilter"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Collar Display Filter"
        CType(Me.rgFilterChoice.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rgFilterChoice As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents sbtnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbtnCancel As DevExpress.XtraEditors.SimpleButton
End Class
