<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dxfrmMarkingHelp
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
        Me.xtcHelp = New DevExpress.XtraTab.XtraTabControl()
        Me.xtpDataStart = New DevExpress.XtraTab.XtraTabPage()
        Me.meditDataStart = New DevExpress.XtraEditors.MemoEdit()
        Me.xtpFluidKick = New DevExpress.XtraTab.XtraTabPage()
        Me.meditPickFluidKick = New DevExpress.XtraEditors.MemoEdit()
        Me.xtpTenSpacing = New DevExpress.XtraTab.XtraTabPage()
        Me.meditTenSpacing = New DevExpress.XtraEditors.MemoEdit()
        Me.xtpUntethered = New DevExpress.XtraTab.XtraTabPage()
        Me.meditUntethered = New DevExpress.XtraEditors.MemoEdit()
        Me.xtpRollingCallipers = New DevExpress.XtraTab.XtraTabPage()
        Me.meditRollingCallipers = New DevExpress.XtraEditors.MemoEdit()
        Me.sbtnClose = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.xtcHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtcHelp.SuspendLayout()
        Me.xtpDataStart.SuspendLayout()
        Me.xtpFluidKick.SuspendLayout()
        Me.xtpTenSpacing.SuspendLayout()
        Me.xtpUntethered.SuspendLayout()
        Me.xtpRollingCallipers.SuspendLayout()
        CType(Me.meditDataStart.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.meditPickFluidKick.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.meditTenSpacing.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.meditUntethered.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.meditRollingCallipers.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xtcHelp
        '
        Me.xtcHelp.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xtcHelp.Location = New System.Drawing.Point(12, 12)
        Me.xtcHelp.Name = "xtcHelp"
        Me.xtcHelp.SelectedTabPage = Me.xtpDataStart
        Me.xtcHelp.Size = New System.Drawing.Size(520, 320)
        Me.xtcHelp.TabIndex = 0
        Me.xtcHelp.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpDataStart, Me.xtpFluidKick, Me.xtpTenSpacing, Me.xtpUntethered, Me.xtpRollingCallipers})
        '
        'xtpDataStart
        '
        Me.xtpDataStart.Controls.Add(Me.meditDataStart)
        Me.xtpDataStart.Name = "xtpDataStart"
        Me.xtpDataStart.Size = New System.Drawing.Size(514, 292)
        Me.xtpDataStart.Text = "Data Start"
        '
        'meditDataStart
        '
        Me.meditDataStart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.meditDataStart.Location = New System.Drawing.Point(0, 0)
        Me.meditDataStart.Name = "meditDataStart"
        Me.meditDataStart.Properties.ReadOnly = True
        Me.meditDataStart.Size = New System.Drawing.Size(514, 292)
        Me.meditDataStart.TabIndex = 0
        '
        'xtpFluidKick
        '
        Me.xtpFluidKick.Controls.Add(Me.meditPickFluidKick)
        Me.xtpFluidKick.Name = "xtpFluidKick"
        Me.xtpFluidKick.Size = New System.Drawing.Size(514, 292)
        Me.xtpFluidKick.Text = "Fluid Kick"
        '
        'meditPickFluidKick
        '
        Me.meditPickFluidKick.Dock = System.Windows.Forms.DockStyle.Fill
        Me.meditPickFluidKick.Location = New System.Drawing.Point(0, 0)
        Me.meditPickFluidKick.Name = "meditPickFluidKick"
        Me.meditPickFluidKick.Properties.ReadOnly = True
        Me.meditPickFluidKick.Size = New System.Drawing.Size(514, 292)
        Me.meditPickFluidKick.TabIndex = 0
        '
        'xtpTenSpacing
        '
        Me.xtpTenSpacing.Controls.Add(Me.meditTenSpacing)
        Me.xtpTenSpacing.Name = "xtpTenSpacing"
        Me.xtpTenSpacing.Size = New System.Drawing.Size(514, 292)
        Me.xtpTenSpacing.Text = "10-Collar Spacing"
        '
        'meditTenSpacing
        '
        Me.meditTenSpacing.Dock = System.Windows.Forms.DockStyle.Fill
        Me.meditTenSpacing.Location = New System.Drawing.Point(0, 0)
        Me.meditTenSpacing.Name = "meditTenSpacing"
        Me.meditTenSpacing.Properties.ReadOnly = True
        Me.meditTenSpacing.Size = New System.Drawing.Size(514, 292)
        Me.meditTenSpacing.TabIndex = 0
        '
        'xtpUntethered
        '
        Me.xtpUntethered.Controls.Add(Me.meditUntethered)
        Me.xtpUntethered.Name = "xtpUntethered"
        Me.xtpUntethered.Size = New System.Drawing.Size(514, 292)
        Me.xtpUntethered.Text = "Untethered"
        '
        'meditUntethered
        '
        Me.meditUntethered.Dock = System.Windows.Forms.DockStyle.Fill
        Me.meditUntethered.Location = New System.Drawing.Point(0, 0)
        Me.meditUntethered.Name = "meditUntethered"
        Me.meditUntethered.Properties.ReadOnly = True
        Me.meditUntethered.Size = New System.Drawing.Size(514, 292)
        Me.meditUntethered.TabIndex = 0
        '
        'xtpRollingCallipers
        '
        Me.xtpRollingCallipers.Controls.Add(Me.meditRollingCallipers)
        Me.xtpRollingCallipers.Name = "xtpRollingCallipers"
        Me.xtpRollingCallipers.PageVisible = False
        Me.xtpRollingCallipers.Size = New System.Drawing.Size(514, 292)
        Me.xtpRollingCallipers.Text = "Rolling Callipers"
        '
        'meditRollingCallipers
        '
        Me.meditRollingCallipers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.meditRollingCallipers.Location = New System.Drawing.Point(0, 0)
        Me.meditRollingCallipers.Name = "meditRollingCallipers"
        Me.meditRollingCallipers.Properties.ReadOnly = True
        Me.meditRollingCallipers.Size = New System.Drawing.Size(514, 292)
        Me.meditRollingCallipers.TabIndex = 0
        '
        'sbtnClose
        '
        Me.sbtnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sbtnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.sbtnClose.Location = New System.Drawing.Point(457, 338)
        Me.sbtnClose.Name = "sbtnClose"
        Me.sbtnClose.Size = New System.Drawing.Size(75, 23)
        Me.sbtnClose.TabIndex = 1
        Me.sbtnClose.Text = "&Close"
        '
        'dxfrmMarkingHelp
        '
        Me.AcceptButton = Me.sbtnClose
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.sbtnClose
        Me.ClientSize = New System.Drawing.Size(544, 373)
        Me.Controls.Add(Me.sbtnClose)
        Me.Controls.Add(Me.xtcHelp)
        Me.MinimizeBox = False
        Me.Name = "dxfrmMarkingHelp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Marking Help"
        CType(Me.meditDataStart.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.meditPickFluidKick.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.meditTenSpacing.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.meditUntethered.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.meditRollingCallipers.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpDataStart.ResumeLayout(False)
        Me.xtpFluidKick.ResumeLayout(False)
        Me.xtpTenSpacing.ResumeLayout(False)
        Me.xtpUntethered.ResumeLayout(False)
        Me.xtpRollingCallipers.ResumeLayout(False)
        CType(Me.xtcHelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcHelp.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xtcHelp As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpDataStart As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents meditDataStart As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents xtpFluidKick As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents meditPickFluidKick As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents xtpTenSpacing As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents meditTenSpacing As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents xtpUntethered As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents meditUntethered As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents xtpRollingCallipers As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents meditRollingCallipers As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents sbtnClose As DevExpress.XtraEditors.SimpleButton
End Class
