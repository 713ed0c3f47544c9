''' <summary>
''' Cancel and OK each set DialogResult before calling Hide, so the result is already in place when
''' the form disappears; hiding keeps the instance alive.
''' </summary>
Public Class dxfrmWhichPressure

    Private Sub sbtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbtnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
    End Sub

    Private Sub sbtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbtnOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
    End Sub


End Class
