<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dxfrmProgress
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
        Me.picWait = New System.Windows.Forms.PictureBox()
        Me.lcProgressMessage = New DevExpress.XtraEditors.LabelControl()
        Me.lcSubMessage = New DevExpress.XtraEditors.LabelControl()
        Me.pbcShowProgress = New DevExpress.XtraEditors.ProgressBarControl()
        Me.sbtnAbort = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.picWait, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picWait
        '
        Me.picWait.Location = New System.Drawing.Point(12, 12)
        Me.picWait.Name = "picWait"
        Me.picWait.Size = New System.Drawing.Size(48, 48)
        Me.picWait.TabIndex = 0
        Me.picWait.TabStop = False
        '
        'lcProgressMessage
        '
        Me.lcProgressMessage.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lcProgressMessage.Location = New System.Drawing.Point(72, 12)
        Me.lcProgressMessage.Name = "lcProgressMessage"
        Me.lcProgressMessage.Size = New System.Drawing.Size(400, 20)
        Me.lcProgressMessage.TabIndex = 1
        '
        'lcSubMessage
        '
        Me.lcSubMessage.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lcSubMessage.Location = New System.Drawing.Point(72, 38)
        Me.lcSubMessage.Name = "lcSubMessage"
        Me.lcSubMessage.Size = New System.Drawing.Size(400, 20)
        Me.lcSubMessage.TabIndex = 2
        '
        'pbcShowProgress
        '
        Me.pbcShowProgress.Location = New System.Drawing.Point(72, 66)
        Me.pbcShowProgress.Name = "pbcShowProgress"
        Me.pbcShowProgress.Size = New System.Drawing.Size(400, 18)
        Me.pbcShowProgress.TabIndex = 3
        '
        'sbtnAbort
        '
        Me.sbtnAbort.Location = New System.Drawing.Point(397, 94)
        Me.sbtnAbort.Name = "sbtnAbort"
        Me.sbtnAbort.Size = New System.Drawing.Size(75, 23)
        Me.sbtnAbort.TabIndex = 4
        Me.sbtnAbort.Text = "&Abort"
        Me.sbtnAbort.Visible = False
        '
        'dxfrmProgress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 135)
        Me.ControlBox = False
        Me.Controls.Add(Me.sbtnAbort)
        Me.Controls.Add(Me.pbcShowProgress)
        Me.Controls.Add(Me.lcSubMessage)
        Me.Controls.Add(Me.lcProgressMessage)
        Me.Controls.Add(Me.picWait)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "dxfrmProgress"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Please wait..."
        CType(Me.picWait, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picWait As System.Windows.Forms.PictureBox
    Friend WithEvents lcProgressMessage As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcSubMessage As DevExpress.XtraEditors.LabelControl
    Friend WithEvents pbcShowProgress As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents sbtnAbort As DevExpress.XtraEditors.SimpleButton
End Class
