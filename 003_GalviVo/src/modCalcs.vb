Option Explicit On

Module modCalcs

    ''' <summary>
    ''' Depth to the fluid (metres) from the speed of sound in the gas column and the one-way travel
    ''' time (s), or -999 when it cannot be found. Units: pressures in kPa (AtmosphericPressure
    ''' absolute, WellheadPressure gauge, CriticalPressure absolute), WellheadTemperature in °C,
    ''' TempGradientImperial in °F/ft, CriticalTemperature in K. A critical value of 0 or less is
    ''' taken from the gas gravity (Sutton's correlation).
    ''' The column's average temperature and pressure (wellhead and bottom, the bottom pressure
    ''' carrying the weight of the gas) give the pseudo-reduced values, Z follows Papay, and
    ''' c = sqrt(k Z R T / M) with k = 1.3 and M = 28.97 g/mol × SG. Depth = c × t is repeated with
    ''' the new average temperature until it moves less than 1 cm (at most 100 rounds).
    ''' </summary>
    Friend Function MainCalcAVel(ByVal AtmosphericPressure As Double, ByVal WellheadTemperature As Double, ByVal WellheadPressure As Double,
                                 ByVal TempGradientImperial As Double, ByVal GasSpecificGravity As Double, ByVal CriticalPressure As Double,
                                 ByVal CriticalTemperature As Double, ByVal OneWayTravelTime As Double) As Single
        Const k As Double = 1.3, R As Double = 8.314462, g As Double = 9.80665
        Dim M As Double = 0.02897 * GasSpecificGravity                  ' kg/mol
        Dim Twh As Double = WellheadTemperature + 273.15                 ' K
        Dim Pwh As Double = WellheadPressure + AtmosphericPressure       ' kPa absolute
        Dim Gradient As Double = TempGradientImperial * 5 / 9 / 0.3048   ' K/m
        If CriticalPressure <= 0 Then CriticalPressure = (756.8 - 131.0 * GasSpecificGravity - 3.6 * GasSpecificGravity ^ 2) * 6.894757
        If CriticalTemperature <= 0 Then CriticalTemperature = (169.2 + 349.5 * GasSpecificGravity - 74.0 * GasSpecificGravity ^ 2) / 1.8
        If OneWayTravelTime <= 0 Or M <= 0 Or Pwh <= 0 Or Twh <= 0 Or CriticalPressure <= 0 Or CriticalTemperature <= 0 Then Return -999

        Dim Depth As Double = 0, Z As Double = 1
        For Pass As Integer = 1 To 100
            Dim T As Double = Twh + Gradient * Depth / 2
            Dim Pbottom As Double = Pwh * Math.Exp(M * g * Depth / (Z * R * T))
            Dim Tpr As Double = T / CriticalTemperature
            Dim Ppr As Double = (Pwh + Pbottom) / 2 / CriticalPressure
            Z = 1 - 3.53 * Ppr / 10 ^ (0.9813 * Tpr) + 0.274 * Ppr ^ 2 / 10 ^ (0.8157 * Tpr)
            If Not (Z > 0 And T > 0) Then Return -999
            Dim NewDepth As Double = Math.Sqrt(k * Z * R * T / M) * OneWayTravelTime
            If Math.Abs(NewDepth - Depth) < 0.01 Then Return CSng(NewDepth)
            Depth = NewDepth
        Next Pass
        Return -999
    End Function

    ''' <summary>
    ''' The atmospheric pressure and the temperature gradient in °F/ft that the AVCalc_* settings give: a
    ''' numeric AVCalc_AtmosphericPressure is the pressure itself, any other choice the specified one; the
    ''' gradient is the specified one or, with "Calculate", from WellheadTemperature to the bottom
    ''' temperature at MPP, both in °C per metre.
    ''' </summary>
    Friend Sub AVCalcSettings(ByVal WellheadTemperature As Double, ByRef AtmosphericPressure As Double, ByRef TempGradientImperial As Double)
        With My.Settings
            AtmosphericPressure = If(IsNumeric(.AVCalc_AtmosphericPressure), Val(.AVCalc_AtmosphericPressure), .AVCalc_SpecifiedAtmosphericPressure)
            TempGradientImperial = .AVCalc_SpecifiedTemperatureGradient
            If .AVCalc_TemperatureGradientType = "Calculate" And .AVCalc_MPP > 0 Then TempGradientImperial = (.AVCalc_BottomTemperature - WellheadTemperature) / .AVCalc_MPP
            TempGradientImperial *= 0.54864   ' °C/m to °F/ft
        End With
    End Sub

End Module
