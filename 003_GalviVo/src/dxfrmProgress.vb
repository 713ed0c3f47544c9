''' <summary>
''' Modeless progress window. Long jobs poll boolAbort after Application.DoEvents.
''' </summary>
Public Class dxfrmProgress
    Friend boolAbort As Boolean = False

    Private Sub sbtnAbort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbtnAbort.Click
        boolAbort = True
        lcSubMessage.Text = "Aborting..."
    End Sub
End Class
