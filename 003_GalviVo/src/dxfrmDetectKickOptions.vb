''' <summary>
''' Fluid-kick detection options: the method, and the parameters of the SK-filter and auto-gained
''' detectors (modDetect). OK also keeps them as the KickDetect_* settings, which GetAcousticSignal
''' applies to each shot it opens.
''' </summary>
Public Class dxfrmDetectKickOptions

    ''' <summary>
    ''' Each KickDetect_* setting is copied into its editor. Numeric settings go through CDec, so
    ''' the spin editors always get Decimal values. The radio groups and check boxes get the stored
    ''' string or Boolean as it is.
    ''' </summary>
    Private Sub dxfrmDetectKickOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With My.Settings
            rgDetectionMethod.EditValue = .KickDetect_DetectionMethod
            seditIgnoreAfterStartSK.EditValue = CDec(.KickDetect_IgnoreAfterStartSK)
            seditBoundaryAfterStartSK.EditValue = CDec(.KickDetect_BoundaryAfterStartSK)
            seditPercentOfMaxSK.EditValue = CDec(.KickDetect_PercentOfMaxSK)
            chkeditWorkBackwardsSK.Checked = .KickDetect_WorkBackwardsSK
            rgZeroCrossingTypeSK.EditValue = .KickDetect_ZeroCrossingTypeSK
            seditIgnoreAfterStartAG.EditValue = CDec(.KickDetect_IgnoreAfterStartAG)
            seditBoundaryAfterStartAG.EditValue = CDec(.KickDetect_BoundaryAfterStartAG)
            seditPercentofMaxAG.EditValue = CDec(.KickDetect_PercentofMaxAG)
            seditMultipleAG.EditValue = CDec(.KickDetect_MultipleAG)
            seditSignificantPeakPercentAG.EditValue = CDec(.KickDetect_SignificantPeakPercentAG)
            seditLookAheadAG.EditValue = CDec(.KickDetect_LookAheadAG)
            chkditWorkBackwardsAG.Checked = .KickDetect_WorkBackwardsAG
            rgZeroCrossingTypeAG.EditValue = .KickDetect_ZeroCrossingTypeAG
        End With
    End Sub

    ''' <summary>
    ''' OK writes back every editor that Load fills, in the same order, so any new option needs a
    ''' line in both handlers. Most values become Single through Convert.ToSingle. MultipleAG goes
    ''' to Int16 and is rounded to the nearest even value on a tie, so 2.5 becomes 2. A value
    ''' outside Int16 range throws before Save is reached.
    ''' </summary>
    Private Sub sbtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbtnOK.Click
        With My.Settings
            .KickDetect_DetectionMethod = CStr(rgDetectionMethod.EditValue)
            .KickDetect_IgnoreAfterStartSK = Convert.ToSingle(seditIgnoreAfterStartSK.EditValue)
            .KickDetect_BoundaryAfterStartSK = Convert.ToSingle(seditBoundaryAfterStartSK.EditValue)
            .KickDetect_PercentOfMaxSK = Convert.ToSingle(seditPercentOfMaxSK.EditValue)
            .KickDetect_WorkBackwardsSK = chkeditWorkBackwardsSK.Checked
            .KickDetect_ZeroCrossingTypeSK = CStr(rgZeroCrossingTypeSK.EditValue)
            .KickDetect_IgnoreAfterStartAG = Convert.ToSingle(seditIgnoreAfterStartAG.EditValue)
            .KickDetect_BoundaryAfterStartAG = Convert.ToSingle(seditBoundaryAfterStartAG.EditValue)
            .KickDetect_PercentofMaxAG = Convert.ToSingle(seditPercentofMaxAG.EditValue)
            .KickDetect_MultipleAG = Convert.ToInt16(seditMultipleAG.EditValue)
            .KickDetect_SignificantPeakPercentAG = Convert.ToSingle(seditSignificantPeakPercentAG.EditValue)
            .KickDetect_LookAheadAG = Convert.ToSingle(seditLookAheadAG.EditValue)
            .KickDetect_WorkBackwardsAG = chkditWorkBackwardsAG.Checked
            .KickDetect_ZeroCrossingTypeAG = CStr(rgZeroCrossingTypeAG.EditValue)
            ' One Save writes all fourteen KickDetect_* values together.
            .Save()
        End With
        ' Hide leaves the form undisposed, so its editors can still be read after ShowDialog
        ' returns.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
    End Sub

    ''' <summary>
    ''' On Cancel nothing is written to My.Settings, so every edit made in the dialog is dropped.
    ''' </summary>
    Private Sub sbtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbtnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
    End Sub

End Class
