''' <summary>
''' Start-of-data detection options. The caller reads the method and both times after OK; OK also
''' keeps them as the StartDetect_* settings, which GetAcousticSignal applies to each shot it opens.
''' </summary>
Public Class dxfrmDetectStartOptions

    Private Sub dxfrmDetectStartOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With My.Settings
            rgDetectionMethod.EditValue = .StartDetect_DetectionMethod
            seditStartWindow.EditValue = CDec(.StartDetect_StartWindow)
            seditFixedLocation.EditValue = CDec(.StartDetect_FixedLocation)
        End With
    End Sub

    Private Sub sbtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbtnOK.Click
        With My.Settings
            .StartDetect_DetectionMethod = CStr(rgDetectionMethod.EditValue)
            .StartDetect_StartWindow = Convert.ToSingle(seditStartWindow.EditValue)
            .StartDetect_FixedLocation = Convert.ToSingle(seditFixedLocation.EditValue)
            .Save()
        End With
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
    End Sub

    Private Sub sbtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbtnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
    End Sub

End Class
