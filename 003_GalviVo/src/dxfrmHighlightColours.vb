''' <summary>
''' Dialog for editing four rolling-count highlight colours: Load copies the stored settings into
''' the colour editors, OK writes the editor values back to My.Settings, and Cancel writes nothing.
''' </summary>
Public Class dxfrmHighlightColours

    Private Sub sbtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbtnCancel.Click
        ' Cancel writes nothing, so the settings keep their previous values, and the caller tells
        ' the outcome apart by DialogResult.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
    End Sub

    Private Sub sbtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbtnOK.Click
        My.Settings.RollingCount_ActiveHighlight = CType(Me.ColorEditActiveHighlight.EditValue, System.Drawing.Color)
        My.Settings.RollingCount_InactiveHighlight = CType(Me.ColorEditInactiveHighlight.EditValue, System.Drawing.Color)
        My.Settings.RollingCount_Printing_OddHighlight = CType(Me.ColorEditPrintingOddSection.EditValue, System.Drawing.Color)
        My.Settings.RollingCount_Printing_EvenHighlight = CType(Me.ColorEditPrintingEvenSection.EditValue, System.Drawing.Color)
        ' DialogResult is set only after all four settings are written, so a caller that sees OK
        ' can read the new colours at once.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Load runs only before the form is first shown, so a hidden instance shown again keeps its
    ''' editor values rather than rereading the settings.
    ''' </summary>
    Private Sub dxfrmHighlightColours_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.ColorEditActiveHighlight.EditValue = My.Settings.RollingCount_ActiveHighlight
        Me.ColorEditInactiveHighlight.EditValue = My.Settings.RollingCount_InactiveHighlight
        Me.ColorEditPrintingOddSection.EditValue = My.Settings.RollingCount_Printing_OddHighlight
        Me.ColorEditPrintingEvenSection.EditValue = My.Settings.RollingCount_Printing_EvenHighlight
    End Sub
End Class
