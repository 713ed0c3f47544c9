<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dxfrmUnlockApp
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
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.lcComputerID = New DevExpress.XtraEditors.LabelControl()
        Me.teLicensedUser = New DevExpress.XtraEditors.TextEdit()
        Me.teCompanyName = New DevExpress.XtraEditors.TextEdit()
        Me.txtFileName = New DevExpress.XtraEditors.TextEdit()
        Me.txtPassword = New DevExpress.XtraEditors.TextEdit()
        Me.txtSeedNumber = New DevExpress.XtraEditors.TextEdit()
        Me.sbtnOK = New DevExpress.XtraEditors.SimpleButton()
        Me.sbtnCancel = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.teLicensedUser.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teCompanyName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFileName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSeedNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(12, 15)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(100, 13)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Licensed User:"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(12, 41)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(100, 13)
        Me.LabelControl2.TabIndex = 2
        Me.LabelControl2.Text = "Company Name:"
        '
        'lcComputerID
        '
        Me.lcComputerID.Location = New System.Drawing.Point(12, 67)
        Me.lcComputerID.Name = "lcComputerID"
        Me.lcComputerID.Size = New System.Drawing.Size(300, 13)
        Me.lcComputerID.TabIndex = 4
        '
        'teLicensedUser
        '
        Me.teLicensedUser.Location = New System.Drawing.Point(118, 12)
        Me.teLicensedUser.Name = "teLicensedUser"
        Me.teLicensedUser.Properties.MaxLength = 100
        Me.teLicensedUser.Size = New System.Drawing.Size(256, 20)
        Me.teLicensedUser.TabIndex = 1
        '
        'teCompanyName
        '
        Me.teCompanyName.Location = New System.Drawing.Point(118, 38)
        Me.teCompanyName.Name = "teCompanyName"
        Me.teCompanyName.Properties.MaxLength = 100
        Me.teCompanyName.Size = New System.Drawing.Size(256, 20)
        Me.teCompanyName.TabIndex = 3
        '
        'txtFileName
        '
        Me.txtFileName.Location = New System.Drawing.Point(12, 90)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Size = New System.Drawing.Size(60, 20)
        Me.txtFileName.TabIndex = 7
        Me.txtFileName.Visible = False
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(78, 90)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(60, 20)
        Me.txtPassword.TabIndex = 8
        Me.txtPassword.Visible = False
        '
        'txtSeedNumber
        '
        Me.txtSeedNumber.Location = New System.Drawing.Point(144, 90)
        Me.txtSeedNumber.Name = "txtSeedNumber"
        Me.txtSeedNumber.Size = New System.Drawing.Size(60, 20)
        Me.txtSeedNumber.TabIndex = 9
        Me.txtSeedNumber.Visible = False
        '
        'sbtnOK
        '
        Me.sbtnOK.Location = New System.Drawing.Point(299, 90)
        Me.sbtnOK.Name = "sbtnOK"
        Me.sbtnOK.Size = New System.Drawing.Size(75, 23)
        Me.sbtnOK.TabIndex = 5
        Me.sbtnOK.Text = "OK"
        '
        'sbtnCancel
        '
        Me.sbtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.sbtnCancel.Location = New System.Drawing.Point(218, 90)
        Me.sbtnCancel.Name = "sbtnCancel"
        Me.sbtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.sbtnCancel.TabIndex = 6
        Me.sbtnCancel.Text = "&Cancel"
        '
        'dxfrmUnlockApp
        '
        Me.AcceptButton = Me.sbtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.sbtnCancel
        Me.ClientSize = New System.Drawing.Size(386, 125)
        Me.Controls.Add(Me.sbtnCancel)
        Me.Controls.Add(Me.sbtnOK)
        Me.Controls.Add(Me.txtSeedNumber)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.txtFileName)
        Me.Controls.Add(Me.teCompanyName)
        Me.Controls.Add(Me.teLicensedUser)
        Me.Controls.Add(Me.lcComputerID)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.LabelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "dxfrmUnlockApp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Unlock Application"
        CType(Me.teLicensedUser.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teCompanyName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFileName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSeedNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcComputerID As DevExpress.XtraEditors.LabelControl
    Friend WithEvents teLicensedUser As DevExpress.XtraEditors.TextEdit
    Friend WithEvents teCompanyName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtFileName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtSeedNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents sbtnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbtnCancel As DevExpress.XtraEditors.SimpleButton
End Class
