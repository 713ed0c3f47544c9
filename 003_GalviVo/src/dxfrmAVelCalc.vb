''' <summary>
''' Acoustic velocity count of one shot: the depth to the fluid from MainCalcAVel, over the average
''' joint length, as PerformAVelCalcs does for the batch. The caller sets the return time, the
''' wellhead pressure and both pressures the user may pick from, and reads AcousticVelocityCount
''' after OK. OK also keeps the gas gravity, wellhead temperature and joint length as the AVCalc_*
''' settings; the other AVCalc_* settings are used as they are.
''' </summary>
Public Class dxfrmAVelCalc
    Friend GaugePressure As Double = 0.0
    Friend ManuallyEnteredPressure As Double = 0.0
    Friend AcousticVelocityCount As Double = 0.0

    Private Sub dxfrmAVelCalc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With My.Settings
            seditGasSpecificGravity.EditValue = CDec(.AVCalc_GasSpecificGravity)
            seditWellheadTemperature.EditValue = CDec(.AVCalc_WellheadTemperature)
            seditAverageJointLength.EditValue = CDec(.AVCalc_AverageJointLength)
        End With
        sbtnManualPressure.Enabled = ManuallyEnteredPressure > 0
        ShowResult()
    End Sub

    ''' <summary>
    ''' The count is 0 when there is no return time or MainCalcAVel gives no depth (-999).
    ''' </summary>
    Private Function CalculateCount(ByRef Depth As Single) As Double
        Dim TravelTime As Double = Convert.ToDouble(seditReturnTime.EditValue) / 2.0
        Dim WellheadTemperature As Double = Convert.ToDouble(seditWellheadTemperature.EditValue)
        Depth = -999.0F
        If TravelTime <= 0.0 Then Return 0.0
        Dim AtmosphericPressure, TempGradient As Double
        AVCalcSettings(WellheadTemperature, AtmosphericPressure, TempGradient)
        With My.Settings
            Dim Specified As Boolean = (.AVCalc_CriticalProperties = "Specify")
            Depth = modCalcs.MainCalcAVel(AtmosphericPressure, WellheadTemperature, Math.Round(Convert.ToDouble(seditWellheadPressure.EditValue), 2), TempGradient,
                                          Convert.ToDouble(seditGasSpecificGravity.EditValue), If(Specified, .AVCalc_CriticalPressure, 0), If(Specified, .AVCalc_CriticalTemperature, 0), TravelTime)
        End With
        If Depth = -999.0F Then Return 0.0
        Return Math.Round(Depth / Convert.ToDouble(seditAverageJointLength.EditValue), 4)
    End Function

    Private Sub ShowResult()
        Dim Depth As Single
        Dim Count As Double = CalculateCount(Depth)
        If Depth = -999.0F Then
            lcResult.Text = "No depth: a return time and valid gas properties are needed."
        Else
            lcResult.Text = String.Format("Depth to fluid = {0:###,##0.0} m, Acoustic Velocity Count = {1:0.000} joints.", Depth, Count)
        End If
    End Sub

    Private Sub sbtnCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbtnCalculate.Click
        ShowResult()
    End Sub

    Private Sub sbtnGaugePressure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbtnGaugePressure.Click
        seditWellheadPressure.EditValue = Math.Round(GaugePressure, 2)
        ShowResult()
    End Sub

    Private Sub sbtnManualPressure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbtnManualPressure.Click
        seditWellheadPressure.EditValue = Math.Round(ManuallyEnteredPressure, 2)
        ShowResult()
    End Sub

    Private Sub sbtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbtnOK.Click
        AcousticVelocityCount = CalculateCount(0)
        With My.Settings
            .AVCalc_GasSpecificGravity = Convert.ToSingle(seditGasSpecificGravity.EditValue)
            .AVCalc_WellheadTemperature = Convert.ToSingle(seditWellheadTemperature.EditValue)
            .AVCalc_AverageJointLength = Convert.ToSingle(seditAverageJointLength.EditValue)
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
