Public Class CalcTests

    Private Const Rate As Single = 488.281F
    Private Const DataStart As Integer = 100
    ' The echo begins 6 s after the start (in the second half of the 10 s shot, where the
    ' auto-gain ramp leaves it the largest event after the shot itself).
    Private Const Kick As Integer = DataStart + 2930
    ' A quarter period of the 6 Hz echo: a lobe is located no finer than that.
    Private Const Tolerance As Integer = 20

    ''' <summary>
    ''' A 10 s shot: a 5 Hz shot burst at DataStart, 19 Hz collar ringing and noise throughout, a
    ''' lone spike 1 s before the echo and the 6 Hz echo at Kick. The traces are built as the batch
    ''' kick detection builds them: rescaled raw data, auto-gained copy, SK filter of that copy.
    ''' </summary>
    Private Shared Sub MakeShot(ByRef Points() As Double, ByRef Gained() As Double, ByRef SK() As Double, ByRef Total As Integer)
        Total = CInt(10 * Rate)
        Points = New Double(modViewSignals.cstMaximumSignalPoints) {}
        Gained = New Double(modViewSignals.cstMaximumSignalPoints) {}
        SK = New Double(modViewSignals.cstMaximumSignalPoints) {}
        Dim Noise As New Random(7)
        For i As Integer = 0 To Total - 1
            Dim t As Double = (i - DataStart) / Rate, te As Double = (i - Kick) / Rate
            Points(i) = Noise.Next(-50, 51) + If(t > 0, 300 * Math.Sin(2 * Math.PI * 19 * t) + 8000 * Math.Sin(2 * Math.PI * 5 * t) * Math.Exp(-t / 0.1), 0)
            If te >= 0 Then Points(i) += 3000 * Math.Sin(2 * Math.PI * 6 * te) * Math.Exp(-te / 0.15)
        Next i
        Points(Kick - CInt(Rate)) += 2400
        modViewSignals.ReScaleValues(32767, Points, Total)
        Array.Copy(Points, Gained, Total)
        modViewSignals.AutoGainSignal(32767, Gained, Total)
        modViewSignals.SKFilter(Gained, SK, 32767)
    End Sub

    <Fact>
    Public Sub SKFilterDetectorFindsTheEcho()
        Dim Points(), Gained(), SK() As Double, Total As Integer
        MakeShot(Points, Gained, SK, Total)
        Dim Found As Integer = modDetect.DetermineFluidKickViaSKFilter(SK, DataStart, Rate, 0.2, 30, 0.33, True, "SKFILTER", Points, Gained, Total)
        Assert.InRange(Found, Kick - Tolerance, Kick + Tolerance)
    End Sub

    ''' <summary>
    ''' The lone spike reaches the 50 % threshold first, but no 3 peaks of 30 % follow it within
    ''' 0.5 s, so the ringing echo is taken.
    ''' </summary>
    <Fact>
    Public Sub AutoGainedDetectorSkipsALoneSpikeAndFindsTheEcho()
        Dim Points(), Gained(), SK() As Double, Total As Integer
        MakeShot(Points, Gained, SK, Total)
        Dim Found As Integer = modDetect.DetermineFluidKickViaAutogainedData(DataStart, Rate, 0.5, 30, 0.5, True, "AUTOGAINED", Points, Gained, Total, 3, 0.3, 0.5)
        Assert.InRange(Found, Kick - Tolerance, Kick + Tolerance)
    End Sub

    ''' <summary>
    ''' SG 0.7 gas (M = 20.279 g/mol), 93 kPa + 0 kPag, 20 °C, 0.02 °F/ft = 0.03645 K/m,
    ''' Pc 4573 kPa, Tc 209.8 K, 1.5 s one way. By hand, after iterating: D = 603.1 m gives
    ''' Tavg = 293.15 + 0.03645 × 603.1 / 2 = 304.14 K (Tpr 1.4497), Pavg = 95.3 kPa (Ppr 0.0208),
    ''' Papay Z = 0.99723, c = sqrt(1.3 × 0.99723 × 8.314462 × 304.14 / 0.020279) = 402.07 m/s and
    ''' c × 1.5 s = 603.1 m. The 0.5 m tolerance covers the rounding of these hand figures.
    ''' </summary>
    <Fact>
    Public Sub AcousticVelocityDepthOfAKnownGas()
        Assert.InRange(modCalcs.MainCalcAVel(93, 20, 0, 0.02, 0.7, 4573, 209.8, 1.5), 602.6F, 603.6F)
    End Sub

    <Fact>
    Public Sub AcousticVelocityDepthFailsWithoutAGas()
        Assert.Equal(-999.0F, modCalcs.MainCalcAVel(93, 20, 500, 0.02, 0, 0, 0, 1.5))
    End Sub

    ''' <summary>
    ''' Spacings 3000-3500 (50 samples per collar) and 1000-2000 (100), given out of order, plus an
    ''' empty one. Counting 0 to 4000: 10 before the first spacing at its period, 10 in each
    ''' spacing, 10 after the last at its period, and across the gap, where the period falls from 100
    ''' to 50, the integral of 1 / period = 1000 / 50 × ln 2 = 13.863; 53.863 in all (the per-sample
    ''' sum is within 0.006 of the integral).
    ''' </summary>
    <Fact>
    Public Sub RollingCountUsesEachSpacingAndInterpolatesBetween()
        Dim Spacings() As modRollingCalliperCount.SpacingsArrayStructure = {
            New modRollingCalliperCount.SpacingsArrayStructure With {.StartTenCollarSpacing = 3000, .EndTenCollarSpacing = 3500},
            New modRollingCalliperCount.SpacingsArrayStructure With {.StartTenCollarSpacing = 1000, .EndTenCollarSpacing = 2000},
            New modRollingCalliperCount.SpacingsArrayStructure}
        Assert.Equal(53.863, modRollingCalliperCount.CalculateRollingCalliperCount(0, 4000, Spacings, 3), 2)
    End Sub

    <Fact>
    Public Sub PeaksOnlyDataMarksEachCrest()
        Dim Wave(999), Peaks(999) As Double
        For i As Integer = 0 To 999
            Wave(i) = 1000 * Math.Sin(2 * Math.PI * i / 100)
        Next i
        modViewSignals.MakePeaksOnlyData(Wave, Peaks, 1000)
        Dim Marked As String = ""
        For i As Integer = 0 To 999
            If Peaks(i) = 32767 Then Marked &= i & " "
        Next i
        Assert.Equal("25 125 225 325 425 525 625 725 825 925 ", Marked)
    End Sub

End Class
