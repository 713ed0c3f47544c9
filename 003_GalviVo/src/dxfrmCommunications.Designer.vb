<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dxfrmCommunications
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
        Me.spDevice = New System.IO.Ports.SerialPort(Me.components)
        Me.ucViewLastShot = New dxucViewLastShot(Me.spDevice)
        Me.SuspendLayout()
        '
        'ucViewLastShot
        '
        Me.ucViewLastShot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucViewLastShot.Location = New System.Drawing.Point(0, 0)
        Me.ucViewLastShot.Name = "ucViewLastShot"
        Me.ucViewLastShot.Size = New System.Drawing.Size(709, 478)
        Me.ucViewLastShot.TabIndex = 0
        '
        'dxfrmCommunications
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(709, 478)
        Me.Controls.Add(Me.ucViewLastShot)
        Me.Name = "dxfrmCommunications"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Device Communications"
        Me.ResumeLayout(False)

    End Sub
    Friend spDevice As System.IO.Ports.SerialPort
    Friend WithEvents ucViewLastShot As dxucViewLastShot
End Class
