<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dxfrmEraseColumnContents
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dxfrmEraseColumnContents))
        Me.picPanel = New System.Windows.Forms.PictureBox()
        Me.sbtnOK = New DevExpress.XtraEditors.SimpleButton()
        Me.sbtnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.ceditStartOfData = New DevExpress.XtraEditors.CheckEdit()
        Me.ceditFluidKick = New DevExpress.XtraEditors.CheckEdit()
        Me.ceditTenCollarSpacingStart = New DevExpress.XtraEditors.CheckEdit()
        Me.ceditTenCollarSpacingEnd = New DevExpress.XtraEditors.CheckEdit()
        Me.ceditFixedCalliperCount = New DevExpress.XtraEditors.CheckEdit()
        Me.ceditRollingCalliperCount = New DevExpress.XtraEditors.CheckEdit()
        Me.ceditAcousticVelocityCount = New DevExpress.XtraEditors.CheckEdit()
        Me.ceditManuallyEnteredCount = New DevExpress.XtraEditors.CheckEdit()
        Me.ceditManuallyEnteredPressure = New DevExpress.XtraEditors.CheckEdit()
        Me.ceditNotes = New DevExpress.XtraEditors.CheckEdit()
        CType(Me.picPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceditStartOfData.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceditFluidKick.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceditTenCollarSpacingStart.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceditTenCollarSpacingEnd.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceditFixedCalliperCount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceditRollingCalliperCount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceditAcousticVelocityCount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceditManuallyEnteredCount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceditManuallyEnteredPressure.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceditNotes.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picPanel
        '
        Me.picPanel.Image = CType(resources.GetObject("picPanel.Image"), System.Drawing.Image)
        Me.picPanel.Location = New System.Drawing.Point(12, 12)
        Me.picPanel.Name = "picPanel"
        Me.picPanel.Size = New System.Drawing.Size(128, 128)
        Me.picPanel.TabIndex = 12
        Me.picPanel.TabStop = False
        '
        'sbtnOK
        '
        Me.sbtnOK.Location = New System.Drawing.Point(504, 234)
        Me.sbtnOK.Name = "sbtnOK"
        Me.sbtnOK.Size = New System.Drawing.Size(75, 23)
        Me.sbtnOK.TabIndex = 0
        Me.sbtnOK.Text = "OK"
        '
        'sbtnCancel
        '
        Me.sbtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.sbtnCancel.Location = New System.Drawing.Point(423, 234)
        Me.sbtnCancel.Name = "sbtnCancel"
        Me.sbtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.sbtnCancel.TabIndex = 12
        Me.sbtnCancel.Text = "Cancel"
        '
        'ceditStartOfData
        '
        Me.ceditStartOfData.Location = New System.Drawing.Point(164, 10)
        Me.ceditStartOfData.Name = "ceditStartOfData"
        Me.ceditStartOfData.Properties.Caption = "START OF DATA"
        Me.ceditStartOfData.Size = New System.Drawing.Size(187, 19)
        Me.ceditStartOfData.TabIndex = 1
        '
        'ceditFluidKick
        '
        Me.ceditFluidKick.Location = New System.Drawing.Point(164, 62)
        Me.ceditFluidKick.Name = "ceditFluidKick"
        Me.ceditFluidKick.Properties.Caption = "FLUID KICK"
        Me.ceditFluidKick.Size = New System.Drawing.Size(187, 19)
        Me.ceditFluidKick.TabIndex = 2
        '
        'ceditTenCollarSpacingStart
        '
        Me.ceditTenCollarSpacingStart.Location = New System.Drawing.Point(164, 109)
        Me.ceditTenCollarSpacingStart.Name = "ceditTenCollarSpacingStart"
        Me.ceditTenCollarSpacingStart.Properties.Caption = "TEN COLLAR SPACING START"
        Me.ceditTenCollarSpacingStart.Size = New System.Drawing.Size(187, 19)
        Me.ceditTenCollarSpacingStart.TabIndex = 4
        '
        'ceditTenCollarSpacingEnd
        '
        Me.ceditTenCollarSpacingEnd.Location = New System.Drawing.Point(164, 135)
        Me.ceditTenCollarSpacingEnd.Name = "ceditTenCollarSpacingEnd"
        Me.ceditTenCollarSpacingEnd.Properties.Caption = "TEN COLLAR SPACING END"
        Me.ceditTenCollarSpacingEnd.Size = New System.Drawing.Size(187, 19)
        Me.ceditTenCollarSpacingEnd.TabIndex = 5
        '
        'ceditFixedCalliperCount
        '
        Me.ceditFixedCalliperCount.Location = New System.Drawing.Point(164, 161)
        Me.ceditFixedCalliperCount.Name = "ceditFixedCalliperCount"
        Me.ceditFixedCalliperCount.Properties.Caption = "FIXED CALLIPER COUNT"
        Me.ceditFixedCalliperCount.Size = New System.Drawing.Size(187, 19)
        Me.ceditFixedCalliperCount.TabIndex = 6
        '
        'ceditRollingCalliperCount
        '
        Me.ceditRollingCalliperCount.Location = New System.Drawing.Point(392, 10)
        Me.ceditRollingCalliperCount.Name = "ceditRollingCalliperCount"
        Me.ceditRollingCalliperCount.Properties.Caption = "ROLLING CALLIPER COUNT"
        Me.ceditRollingCalliperCount.Size = New System.Drawing.Size(187, 19)
        Me.ceditRollingCalliperCount.TabIndex = 7
        '
        'ceditAcousticVelocityCount
        '
        Me.ceditAcousticVelocityCount.Location = New System.Drawing.Point(392, 36)
        Me.ceditAcousticVelocityCount.Name = "ceditAcousticVelocityCount"
        Me.ceditAcousticVelocityCount.Properties.Caption = "ACOUSTIC VELOCITY COUNT"
        Me.ceditAcousticVelocityCount.Size = New System.Drawing.Size(187, 19)
        Me.ceditAcousticVelocityCount.TabIndex = 8
        '
        'ceditManuallyEnteredCount
        '
        Me.ceditManuallyEnteredCount.Location = New System.Drawing.Point(392, 62)
        Me.ceditManuallyEnteredCount.Name = "ceditManuallyEnteredCount"
        Me.ceditManuallyEnteredCount.Properties.Caption = "MANUALLY ENTERED COUNT"
        Me.ceditManuallyEnteredCount.Size = New System.Drawing.Size(187, 19)
        Me.ceditManuallyEnteredCount.TabIndex = 9
        '
        'ceditManuallyEnteredPressure
        '
        Me.ceditManuallyEnteredPressure.Location = New System.Drawing.Point(392, 109)
        Me.ceditManuallyEnteredPressure.Name = "ceditManuallyEnteredPressure"
        Me.ceditManuallyEnteredPressure.Properties.Caption = "MANUALLY ENTERED PRESSURE"
        Me.ceditManuallyEnteredPressure.Size = New System.Drawing.Size(187, 19)
        Me.ceditManuallyEnteredPressure.TabIndex = 10
        '
        'ceditNotes
        '
        Me.ceditNotes.Location = New System.Drawing.Point(392, 161)
        Me.ceditNotes.Name = "ceditNotes"
        Me.ceditNotes.Properties.Caption = "NOTES"
        Me.ceditNotes.Size = New System.Drawing.Size(187, 19)
        Me.ceditNotes.TabIndex = 11
        '
        'dxfrmEraseColumnContents
        '
        Me.AcceptButton = Me.sbtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.sbtnCancel
        Me.ClientSize = New System.Drawing.Size(593, 267)
        Me.ControlBox = False
        Me.Controls.Add(Me.ceditNotes)
        Me.Controls.Add(Me.ceditManuallyEnteredPressure)
        Me.Controls.Add(Me.ceditManuallyEnteredCount)
        Me.Controls.Add(Me.ceditAcousticVelocityCount)
        Me.Controls.Add(Me.ceditRollingCalliperCount)
        Me.Controls.Add(Me.ceditFixedCalliperCount)
        Me.Controls.Add(Me.ceditTenCollarSpacingEnd)
        Me.Controls.Add(Me.ceditTenCollarSpacingStart)
        Me.Controls.Add(Me.ceditFluidKick)
        Me.Controls.Add(Me.ceditStartOfData)
        Me.Controls.Add(Me.sbtnOK)
        Me.Controls.Add(Me.sbtnCancel)
        Me.Controls.Add(Me.picPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "dxfrmEraseColumnContents"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Erase Column Contents - for all highlighted Grid Rows"
        CType(Me.picPanel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceditStartOfData.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceditFluidKick.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceditTenCollarSpacingStart.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceditTenCollarSpacingEnd.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceditFixedCalliperCount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceditRollingCalliperCount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceditAcousticVelocityCount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceditManuallyEnteredCount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceditManuallyEnteredPressure.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceditNotes.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picPanel As System.Windows.Forms.PictureBox
    Friend WithEvents sbtnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbtnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ceditStartOfData As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ceditFluidKick As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ceditTenCollarSpacingStart As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ceditTenCollarSpacingEnd As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ceditFixedCalliperCount As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ceditRollingCalliperCount As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ceditAcousticVelocityCount As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ceditManuallyEnteredCount As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ceditManuallyEnteredPressure As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ceditNotes As DevExpress.XtraEditors.CheckEdit
End Class
