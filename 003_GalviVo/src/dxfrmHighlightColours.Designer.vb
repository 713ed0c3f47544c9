<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dxfrmHighlightColours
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dxfrmHighlightColours))
        Me.sbtnOK = New DevExpress.XtraEditors.SimpleButton
        Me.sbtnCancel = New DevExpress.XtraEditors.SimpleButton
        Me.ColorEditPrintingEvenSection = New DevExpress.XtraEditors.ColorEdit
        Me.ColorEditPrintingOddSection = New DevExpress.XtraEditors.ColorEdit
        Me.ColorEditInactiveHighlight = New DevExpress.XtraEditors.ColorEdit
        Me.ColorEditActiveHighlight = New DevExpress.XtraEditors.ColorEdit
        Me.gcScreenHighlights = New DevExpress.XtraEditors.GroupControl
        Me.gcPrintingHighlights = New DevExpress.XtraEditors.GroupControl
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl
        CType(Me.ColorEditPrintingEvenSection.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColorEditPrintingOddSection.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColorEditInactiveHighlight.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColorEditActiveHighlight.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcScreenHighlights, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcScreenHighlights.SuspendLayout()
        CType(Me.gcPrintingHighlights, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcPrintingHighlights.SuspendLayout()
        Me.SuspendLayout()
        '
        'sbtnOK
        '
        Me.sbtnOK.Location = New System.Drawing.Point(263, 233)
        Me.sbtnOK.Name = "sbtnOK"
        Me.sbtnOK.Size = New System.Drawing.Size(75, 23)
        Me.sbtnOK.TabIndex = 3
        Me.sbtnOK.Text = "OK"
        '
        'sbtnCancel
        '
        Me.sbtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.sbtnCancel.Location = New System.Drawing.Point(182, 233)
        Me.sbtnCancel.Name = "sbtnCancel"
        Me.sbtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.sbtnCancel.TabIndex = 2
        Me.sbtnCancel.Text = "Cancel"
        '
        'ColorEditPrintingEvenSection
        '
        Me.ColorEditPrintingEvenSection.EditValue = System.Drawing.Color.Empty
        Me.ColorEditPrintingEvenSection.Location = New System.Drawing.Point(164, 60)
        Me.ColorEditPrintingEvenSection.Name = "ColorEditPrintingEvenSection"
        Me.ColorEditPrintingEvenSection.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ColorEditPrintingEvenSection.Size = New System.Drawing.Size(150, 20)
        Me.ColorEditPrintingEvenSection.TabIndex = 3
        '
        'ColorEditPrintingOddSection
        '
        Me.ColorEditPrintingOddSection.EditValue = System.Drawing.Color.Empty
        Me.ColorEditPrintingOddSection.Location = New System.Drawing.Point(164, 34)
        Me.ColorEditPrintingOddSection.Name = "ColorEditPrintingOddSection"
        Me.ColorEditPrintingOddSection.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ColorEditPrintingOddSection.Size = New System.Drawing.Size(150, 20)
        Me.ColorEditPrintingOddSection.TabIndex = 1
        '
        'ColorEditInactiveHighlight
        '
        Me.ColorEditInactiveHighlight.EditValue = System.Drawing.Color.Empty
        Me.ColorEditInactiveHighlight.Location = New System.Drawing.Point(164, 60)
        Me.ColorEditInactiveHighlight.Name = "ColorEditInactiveHighlight"
        Me.ColorEditInactiveHighlight.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ColorEditInactiveHighlight.Size = New System.Drawing.Size(150, 20)
        Me.ColorEditInactiveHighlight.TabIndex = 3
        '
        'ColorEditActiveHighlight
        '
        Me.ColorEditActiveHighlight.EditValue = System.Drawing.Color.Empty
        Me.ColorEditActiveHighlight.Location = New System.Drawing.Point(164, 34)
        Me.ColorEditActiveHighlight.Name = "ColorEditActiveHighlight"
        Me.ColorEditActiveHighlight.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ColorEditActiveHighlight.Size = New System.Drawing.Size(150, 20)
        Me.ColorEditActiveHighlight.TabIndex = 1
        '
        'gcScreenHighlights
        '
        Me.gcScreenHighlights.Controls.Add(Me.LabelControl2)
        Me.gcScreenHighlights.Controls.Add(Me.LabelControl1)
        Me.gcScreenHighlights.Controls.Add(Me.ColorEditActiveHighlight)
        Me.gcScreenHighlights.Controls.Add(Me.ColorEditInactiveHighlight)
        Me.gcScreenHighlights.Location = New System.Drawing.Point(12, 12)
        Me.gcScreenHighlights.Name = "gcScreenHighlights"
        Me.gcScreenHighlights.Size = New System.Drawing.Size(326, 96)
        Me.gcScreenHighlights.TabIndex = 0
        Me.gcScreenHighlights.Text = "Screen Display Highlights"
        '
        'gcPrintingHighlights
        '
        Me.gcPrintingHighlights.Controls.Add(Me.LabelControl4)
        Me.gcPrintingHighlights.Controls.Add(Me.LabelControl3)
        Me.gcPrintingHighlights.Controls.Add(Me.ColorEditPrintingOddSection)
        Me.gcPrintingHighlights.Controls.Add(Me.ColorEditPrintingEvenSection)
        Me.gcPrintingHighlights.Location = New System.Drawing.Point(12, 114)
        Me.gcPrintingHighlights.Name = "gcPrintingHighlights"
        Me.gcPrintingHighlights.Size = New System.Drawing.Size(326, 96)
        Me.gcPrintingHighlights.TabIndex = 1
        Me.gcPrintingHighlights.Text = "Printing Highlights"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(19, 37)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(112, 13)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Active Calliper Spacing:"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(19, 63)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(126, 13)
        Me.LabelControl2.TabIndex = 2
        Me.LabelControl2.Text = "Inactive Calliper Spacings:"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(19, 37)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(119, 13)
        Me.LabelControl3.TabIndex = 0
        Me.LabelControl3.Text = "Odd Numbered Sections:"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(19, 63)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(123, 13)
        Me.LabelControl4.TabIndex = 2
        Me.LabelControl4.Text = "Even Numbered Sections:"
        '
        'dxfrmHighlightColours
        '
        Me.AcceptButton = Me.sbtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.sbtnCancel
        Me.ClientSize = New System.Drawing.Size(348, 264)
        Me.ControlBox = False
        Me.Controls.Add(Me.gcPrintingHighlights)
        Me.Controls.Add(Me.gcScreenHighlights)
        Me.Controls.Add(Me.sbtnOK)
        Me.Controls.Add(Me.sbtnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "dxfrmHighlightColours"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Calliper Spacings - Section Highlight Colours"
        CType(Me.ColorEditPrintingEvenSection.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColorEditPrintingOddSection.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColorEditInactiveHighlight.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColorEditActiveHighlight.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcScreenHighlights, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcScreenHighlights.ResumeLayout(False)
        Me.gcScreenHighlights.PerformLayout()
        CType(Me.gcPrintingHighlights, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcPrintingHighlights.ResumeLayout(False)
        Me.gcPrintingHighlights.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents sbtnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbtnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ColorEditPrintingEvenSection As DevExpress.XtraEditors.ColorEdit
    Friend WithEvents ColorEditPrintingOddSection As DevExpress.XtraEditors.ColorEdit
    Friend WithEvents ColorEditInactiveHighlight As DevExpress.XtraEditors.ColorEdit
    Friend WithEvents ColorEditActiveHighlight As DevExpress.XtraEditors.ColorEdit
    Friend WithEvents gcScreenHighlights As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents gcPrintingHighlights As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
End Class
