<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dxfrmWhichPressure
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dxfrmWhichPressure))
        Me.sbtnOK = New DevExpress.XtraEditors.SimpleButton()
        Me.sbtnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.picPressure = New System.Windows.Forms.PictureBox()
        Me.rgPressureType = New DevExpress.XtraEditors.RadioGroup()
        CType(Me.picPressure, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rgPressureType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'sbtnOK
        '
        Me.sbtnOK.Location = New System.Drawing.Point(290, 164)
        Me.sbtnOK.Name = "sbtnOK"
        Me.sbtnOK.Size = New System.Drawing.Size(75, 23)
        Me.sbtnOK.TabIndex = 1
        Me.sbtnOK.Text = "OK"
        '
        'sbtnCancel
        '
        Me.sbtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.sbtnCancel.Location = New System.Drawing.Point(209, 164)
        Me.sbtnCancel.Name = "sbtnCancel"
        Me.sbtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.sbtnCancel.TabIndex = 0
        Me.sbtnCancel.Text = "&Cancel"
        '
        'picPressure
        '
        Me.picPressure.Image = CType(resources.GetObject("picPressure.Image"), System.Drawing.Image)
        Me.picPressure.Location = New System.Drawing.Point(12, 12)
        Me.picPressure.Name = "picPressure"
        Me.picPressure.Size = New System.Drawing.Size(128, 128)
        Me.picPressure.TabIndex = 6
        Me.picPressure.TabStop = False
        '
        'rgPressureType
        '
        Me.rgPressureType.EditValue = "AMALGAMATED"
        Me.rgPressureType.Location = New System.Drawing.Point(146, 12)
        Me.rgPressureType.Name = "rgPressureType"
        Me.rgPressureType.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.rgPressureType.Properties.Appearance.Options.UseBackColor = True
        Me.rgPressureType.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("PRESSURE (kPag)", "Pressure (kPag)"), New DevExpress.XtraEditors.Controls.RadioGroupItem("MANUALLY ENTERED PRESSURE", "Manually Entered Pressure"), New DevExpress.XtraEditors.Controls.RadioGroupItem("AMALGAMATED", "Amalgamated Pressures")})
        Me.rgPressureType.Size = New System.Drawing.Size(219, 128)
        Me.rgPressureType.TabIndex = 2
        '
        'dxfrmWhichPressure
        '
        Me.AcceptButton = Me.sbtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.sbtnCancel
        Me.ClientSize = New System.Drawing.Size(373, 199)
        Me.ControlBox = False
        Me.Controls.Add(Me.rgPressureType)
        Me.Controls.Add(Me.sbtnOK)
        Me.Controls.Add(Me.sbtnCancel)
        Me.Controls.Add(Me.picPressure)
        Me.Name = "dxfrmWhichPressure"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Which Pressure?"
        CType(Me.picPressure, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rgPressureType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picPressure As System.Windows.Forms.PictureBox
    Friend WithEvents sbtnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbtnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents rgPressureType As DevExpress.XtraEditors.RadioGroup
End Class
