<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dxfrmDetectKickOptions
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
        Me.gcSKFilter = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.seditIgnoreAfterStartSK = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.seditBoundaryAfterStartSK = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.seditPercentOfMaxSK = New DevExpress.XtraEditors.SpinEdit()
        Me.chkeditWorkBackwardsSK = New DevExpress.XtraEditors.CheckEdit()
        Me.rgZeroCrossingTypeSK = New DevExpress.XtraEditors.RadioGroup()
        Me.gcAutoGained = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.seditIgnoreAfterStartAG = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.seditBoundaryAfterStartAG = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.seditPercentofMaxAG = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.seditMultipleAG = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.seditSignificantPeakPercentAG = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.seditLookAheadAG = New DevExpress.XtraEditors.SpinEdit()
        Me.chkditWorkBackwardsAG = New DevExpress.XtraEditors.CheckEdit()
        Me.rgZeroCrossingTypeAG = New DevExpress.XtraEditors.RadioGroup()
        Me.sbtnOK = New DevExpress.XtraEditors.SimpleButton()
        Me.sbtnCancel = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.gcAutoGained, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcAutoGained.SuspendLayout()
        CType(Me.gcSKFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcSKFilter.SuspendLayout()
        CType(Me.rgDetectionMethod.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seditIgnoreAfterStartSK.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seditBoundaryAfterStartSK.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seditPercentOfMaxSK.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkeditWorkBackwardsSK.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rgZeroCrossingTypeSK.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seditIgnoreAfterStartAG.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seditBoundaryAfterStartAG.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seditPercentofMaxAG.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seditMultipleAG.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seditSignificantPeakPercentAG.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seditLookAheadAG.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkditWorkBackwardsAG.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rgZeroCrossingTypeAG.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rgDetectionMethod
        '
        Me.rgDetectionMethod.EditValue = "SKFILTER"
        Me.rgDetectionMethod.Location = New System.Drawing.Point(12, 12)
        Me.rgDetectionMethod.Name = "rgDetectionMethod"
        Me.rgDetectionMethod.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("SKFILTER", "Detect the fluid kick on the SK-filtered trace"), New DevExpress.XtraEditors.Controls.RadioGroupItem("AUTOGAINED", "Detect the fluid kick on the auto-gained data")})
        Me.rgDetectionMethod.Size = New System.Drawing.Size(596, 50)
        Me.rgDetectionMethod.TabIndex = 0
        '
        'gcSKFilter
        '
        Me.gcSKFilter.Controls.Add(Me.rgZeroCrossingTypeSK)
        Me.gcSKFilter.Controls.Add(Me.chkeditWorkBackwardsSK)
        Me.gcSKFilter.Controls.Add(Me.LabelControl3)
        Me.gcSKFilter.Controls.Add(Me.seditPercentOfMaxSK)
        Me.gcSKFilter.Controls.Add(Me.LabelControl2)
        Me.gcSKFilter.Controls.Add(Me.seditBoundaryAfterStartSK)
        Me.gcSKFilter.Controls.Add(Me.LabelControl1)
        Me.gcSKFilter.Controls.Add(Me.seditIgnoreAfterStartSK)
        Me.gcSKFilter.Location = New System.Drawing.Point(12, 70)
        Me.gcSKFilter.Name = "gcSKFilter"
        Me.gcSKFilter.Size = New System.Drawing.Size(295, 290)
        Me.gcSKFilter.TabIndex = 1
        Me.gcSKFilter.Text = "SK Filter"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(10, 33)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(200, 13)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Ignore after start (seconds):"
        '
        'seditIgnoreAfterStartSK
        '
        Me.seditIgnoreAfterStartSK.EditValue = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.seditIgnoreAfterStartSK.Location = New System.Drawing.Point(215, 30)
        Me.seditIgnoreAfterStartSK.Name = "seditIgnoreAfterStartSK"
        Me.seditIgnoreAfterStartSK.Properties.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.seditIgnoreAfterStartSK.Properties.MaxValue = New Decimal(New Integer() {30, 0, 0, 0})
        Me.seditIgnoreAfterStartSK.Size = New System.Drawing.Size(70, 20)
        Me.seditIgnoreAfterStartSK.TabIndex = 1
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(10, 59)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(200, 13)
        Me.LabelControl2.TabIndex = 2
        Me.LabelControl2.Text = "Boundary after start (seconds):"
        '
        'seditBoundaryAfterStartSK
        '
        Me.seditBoundaryAfterStartSK.EditValue = New Decimal(New Integer() {30, 0, 0, 0})
        Me.seditBoundaryAfterStartSK.Location = New System.Drawing.Point(215, 56)
        Me.seditBoundaryAfterStartSK.Name = "seditBoundaryAfterStartSK"
        Me.seditBoundaryAfterStartSK.Properties.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.seditBoundaryAfterStartSK.Properties.MaxValue = New Decimal(New Integer() {60, 0, 0, 0})
        Me.seditBoundaryAfterStartSK.Size = New System.Drawing.Size(70, 20)
        Me.seditBoundaryAfterStartSK.TabIndex = 3
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(10, 85)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(200, 13)
        Me.LabelControl3.TabIndex = 4
        Me.LabelControl3.Text = "Fraction of maximum:"
        '
        'seditPercentOfMaxSK
        '
        Me.seditPercentOfMaxSK.EditValue = New Decimal(New Integer() {33, 0, 0, 131072})
        Me.seditPercentOfMaxSK.Location = New System.Drawing.Point(215, 82)
        Me.seditPercentOfMaxSK.Name = "seditPercentOfMaxSK"
        Me.seditPercentOfMaxSK.Properties.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.seditPercentOfMaxSK.Properties.MaxValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.seditPercentOfMaxSK.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.seditPercentOfMaxSK.Size = New System.Drawing.Size(70, 20)
        Me.seditPercentOfMaxSK.TabIndex = 5
        '
        'chkeditWorkBackwardsSK
        '
        Me.chkeditWorkBackwardsSK.EditValue = True
        Me.chkeditWorkBackwardsSK.Location = New System.Drawing.Point(8, 108)
        Me.chkeditWorkBackwardsSK.Name = "chkeditWorkBackwardsSK"
        Me.chkeditWorkBackwardsSK.Properties.Caption = "Work backwards to the zero crossing of:"
        Me.chkeditWorkBackwardsSK.Size = New System.Drawing.Size(277, 19)
        Me.chkeditWorkBackwardsSK.TabIndex = 6
        '
        'rgZeroCrossingTypeSK
        '
        Me.rgZeroCrossingTypeSK.EditValue = "SKFILTER"
        Me.rgZeroCrossingTypeSK.Location = New System.Drawing.Point(25, 132)
        Me.rgZeroCrossingTypeSK.Name = "rgZeroCrossingTypeSK"
        Me.rgZeroCrossingTypeSK.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("SKFILTER", "SK-filtered trace"), New DevExpress.XtraEditors.Controls.RadioGroupItem("AUTOGAINED", "Auto-gained data"), New DevExpress.XtraEditors.Controls.RadioGroupItem("RAWSIGNAL", "Raw signal")})
        Me.rgZeroCrossingTypeSK.Size = New System.Drawing.Size(260, 72)
        Me.rgZeroCrossingTypeSK.TabIndex = 7
        '
        'gcAutoGained
        '
        Me.gcAutoGained.Controls.Add(Me.rgZeroCrossingTypeAG)
        Me.gcAutoGained.Controls.Add(Me.chkditWorkBackwardsAG)
        Me.gcAutoGained.Controls.Add(Me.LabelControl9)
        Me.gcAutoGained.Controls.Add(Me.seditLookAheadAG)
        Me.gcAutoGained.Controls.Add(Me.LabelControl8)
        Me.gcAutoGained.Controls.Add(Me.seditSignificantPeakPercentAG)
        Me.gcAutoGained.Controls.Add(Me.LabelControl7)
        Me.gcAutoGained.Controls.Add(Me.seditMultipleAG)
        Me.gcAutoGained.Controls.Add(Me.LabelControl6)
        Me.gcAutoGained.Controls.Add(Me.seditPercentofMaxAG)
        Me.gcAutoGained.Controls.Add(Me.LabelControl5)
        Me.gcAutoGained.Controls.Add(Me.seditBoundaryAfterStartAG)
        Me.gcAutoGained.Controls.Add(Me.LabelControl4)
        Me.gcAutoGained.Controls.Add(Me.seditIgnoreAfterStartAG)
        Me.gcAutoGained.Location = New System.Drawing.Point(313, 70)
        Me.gcAutoGained.Name = "gcAutoGained"
        Me.gcAutoGained.Size = New System.Drawing.Size(295, 290)
        Me.gcAutoGained.TabIndex = 2
        Me.gcAutoGained.Text = "Auto-gained Data"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(10, 33)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(200, 13)
        Me.LabelControl4.TabIndex = 0
        Me.LabelControl4.Text = "Ignore after start (seconds):"
        '
        'seditIgnoreAfterStartAG
        '
        Me.seditIgnoreAfterStartAG.EditValue = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.seditIgnoreAfterStartAG.Location = New System.Drawing.Point(215, 30)
        Me.seditIgnoreAfterStartAG.Name = "seditIgnoreAfterStartAG"
        Me.seditIgnoreAfterStartAG.Properties.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.seditIgnoreAfterStartAG.Properties.MaxValue = New Decimal(New Integer() {30, 0, 0, 0})
        Me.seditIgnoreAfterStartAG.Size = New System.Drawing.Size(70, 20)
        Me.seditIgnoreAfterStartAG.TabIndex = 1
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(10, 59)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(200, 13)
        Me.LabelControl5.TabIndex = 2
        Me.LabelControl5.Text = "Boundary after start (seconds):"
        '
        'seditBoundaryAfterStartAG
        '
        Me.seditBoundaryAfterStartAG.EditValue = New Decimal(New Integer() {30, 0, 0, 0})
        Me.seditBoundaryAfterStartAG.Location = New System.Drawing.Point(215, 56)
        Me.seditBoundaryAfterStartAG.Name = "seditBoundaryAfterStartAG"
        Me.seditBoundaryAfterStartAG.Properties.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.seditBoundaryAfterStartAG.Properties.MaxValue = New Decimal(New Integer() {60, 0, 0, 0})
        Me.seditBoundaryAfterStartAG.Size = New System.Drawing.Size(70, 20)
        Me.seditBoundaryAfterStartAG.TabIndex = 3
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(10, 85)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(200, 13)
        Me.LabelControl6.TabIndex = 4
        Me.LabelControl6.Text = "Fraction of maximum:"
        '
        'seditPercentofMaxAG
        '
        Me.seditPercentofMaxAG.EditValue = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.seditPercentofMaxAG.Location = New System.Drawing.Point(215, 82)
        Me.seditPercentofMaxAG.Name = "seditPercentofMaxAG"
        Me.seditPercentofMaxAG.Properties.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.seditPercentofMaxAG.Properties.MaxValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.seditPercentofMaxAG.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.seditPercentofMaxAG.Size = New System.Drawing.Size(70, 20)
        Me.seditPercentofMaxAG.TabIndex = 5
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(10, 111)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(200, 13)
        Me.LabelControl7.TabIndex = 6
        Me.LabelControl7.Text = "Significant peaks that must follow:"
        '
        'seditMultipleAG
        '
        Me.seditMultipleAG.EditValue = New Decimal(New Integer() {5, 0, 0, 0})
        Me.seditMultipleAG.Location = New System.Drawing.Point(215, 108)
        Me.seditMultipleAG.Name = "seditMultipleAG"
        Me.seditMultipleAG.Properties.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.seditMultipleAG.Properties.MaxValue = New Decimal(New Integer() {50, 0, 0, 0})
        Me.seditMultipleAG.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.seditMultipleAG.Size = New System.Drawing.Size(70, 20)
        Me.seditMultipleAG.TabIndex = 7
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(10, 137)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(200, 13)
        Me.LabelControl8.TabIndex = 8
        Me.LabelControl8.Text = "Significant peak (fraction of maximum):"
        '
        'seditSignificantPeakPercentAG
        '
        Me.seditSignificantPeakPercentAG.EditValue = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.seditSignificantPeakPercentAG.Location = New System.Drawing.Point(215, 134)
        Me.seditSignificantPeakPercentAG.Name = "seditSignificantPeakPercentAG"
        Me.seditSignificantPeakPercentAG.Properties.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.seditSignificantPeakPercentAG.Properties.MaxValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.seditSignificantPeakPercentAG.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.seditSignificantPeakPercentAG.Size = New System.Drawing.Size(70, 20)
        Me.seditSignificantPeakPercentAG.TabIndex = 9
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(10, 163)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(200, 13)
        Me.LabelControl9.TabIndex = 10
        Me.LabelControl9.Text = "Look ahead (seconds):"
        '
        'seditLookAheadAG
        '
        Me.seditLookAheadAG.EditValue = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.seditLookAheadAG.Location = New System.Drawing.Point(215, 160)
        Me.seditLookAheadAG.Name = "seditLookAheadAG"
        Me.seditLookAheadAG.Properties.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.seditLookAheadAG.Properties.MaxValue = New Decimal(New Integer() {10, 0, 0, 0})
        Me.seditLookAheadAG.Properties.MinValue = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.seditLookAheadAG.Size = New System.Drawing.Size(70, 20)
        Me.seditLookAheadAG.TabIndex = 11
        '
        'chkditWorkBackwardsAG
        '
        Me.chkditWorkBackwardsAG.EditValue = True
        Me.chkditWorkBackwardsAG.Location = New System.Drawing.Point(8, 186)
        Me.chkditWorkBackwardsAG.Name = "chkditWorkBackwardsAG"
        Me.chkditWorkBackwardsAG.Properties.Caption = "Work backwards to the zero crossing of:"
        Me.chkditWorkBackwardsAG.Size = New System.Drawing.Size(277, 19)
        Me.chkditWorkBackwardsAG.TabIndex = 12
        '
        'rgZeroCrossingTypeAG
        '
        Me.rgZeroCrossingTypeAG.EditValue = "AUTOGAINED"
        Me.rgZeroCrossingTypeAG.Location = New System.Drawing.Point(25, 210)
        Me.rgZeroCrossingTypeAG.Name = "rgZeroCrossingTypeAG"
        Me.rgZeroCrossingTypeAG.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("SKFILTER", "SK-filtered trace"), New DevExpress.XtraEditors.Controls.RadioGroupItem("AUTOGAINED", "Auto-gained data"), New DevExpress.XtraEditors.Controls.RadioGroupItem("RAWSIGNAL", "Raw signal")})
        Me.rgZeroCrossingTypeAG.Size = New System.Drawing.Size(260, 72)
        Me.rgZeroCrossingTypeAG.TabIndex = 13
        '
        'sbtnOK
        '
        Me.sbtnOK.Location = New System.Drawing.Point(533, 372)
        Me.sbtnOK.Name = "sbtnOK"
        Me.sbtnOK.Size = New System.Drawing.Size(75, 23)
        Me.sbtnOK.TabIndex = 4
        Me.sbtnOK.Text = "OK"
        '
        'sbtnCancel
        '
        Me.sbtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.sbtnCancel.Location = New System.Drawing.Point(452, 372)
        Me.sbtnCancel.Name = "sbtnCancel"
        Me.sbtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.sbtnCancel.TabIndex = 3
        Me.sbtnCancel.Text = "&Cancel"
        '
        'dxfrmDetectKickOptions
        '
        Me.AcceptButton = Me.sbtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.sbtnCancel
        Me.ClientSize = New System.Drawing.Size(620, 407)
        Me.ControlBox = False
        Me.Controls.Add(Me.sbtnCancel)
        Me.Controls.Add(Me.sbtnOK)
        Me.Controls.Add(Me.gcAutoGained)
        Me.Controls.Add(Me.gcSKFilter)
        Me.Controls.Add(Me.rgDetectionMethod)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "dxfrmDetectKickOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Kick Detection Options"
        CType(Me.rgDetectionMethod.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.seditIgnoreAfterStartSK.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.seditBoundaryAfterStartSK.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.seditPercentOfMaxSK.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkeditWorkBackwardsSK.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rgZeroCrossingTypeSK.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcSKFilter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcSKFilter.ResumeLayout(False)
        Me.gcSKFilter.PerformLayout()
        CType(Me.seditIgnoreAfterStartAG.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.seditBoundaryAfterStartAG.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.seditPercentofMaxAG.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.seditMultipleAG.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.seditSignificantPeakPercentAG.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.seditLookAheadAG.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkditWorkBackwardsAG.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rgZeroCrossingTypeAG.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcAutoGained, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcAutoGained.ResumeLayout(False)
        Me.gcAutoGained.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rgDetectionMethod As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents gcSKFilter As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents seditIgnoreAfterStartSK As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents seditBoundaryAfterStartSK As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents seditPercentOfMaxSK As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents chkeditWorkBackwardsSK As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents rgZeroCrossingTypeSK As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents gcAutoGained As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents seditIgnoreAfterStartAG As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents seditBoundaryAfterStartAG As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents seditPercentofMaxAG As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents seditMultipleAG As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents seditSignificantPeakPercentAG As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents seditLookAheadAG As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents chkditWorkBackwardsAG As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents rgZeroCrossingTypeAG As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents sbtnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbtnCancel As DevExpress.XtraEditors.SimpleButton
End Class
