Option Explicit On

''' <summary>
''' Fluid-kick detectors. Both search the window that opens IgnoreSeconds after DataStart and closes
''' BoundarySeconds after DataStart (at the end of the data at the latest), and return the sample
''' index of the kick, or 0 when the window is empty or silent.
''' </summary>
Module modDetect

    ''' <summary>
    ''' The kick is the first sample in the window whose SK-filtered value reaches PercentOfMax (a
    ''' fraction, 0.33 = 33 %) of the largest SK-filtered magnitude in the window: the low-frequency
    ''' echo of the fluid level is the strongest event left once the shot itself is ignored. With
    ''' WorkBackwards the index then moves back to the start of that lobe on the trace ZeroCrossingType
    ''' names: "SKFILTER" the SK trace, "AUTOGAINED" the auto-gained one, anything else the raw data.
    ''' </summary>
    Friend Function DetermineFluidKickViaSKFilter(ByVal SKData() As Double, ByVal DataStart As Integer, ByVal SampleRate As Single,
                                                  ByVal IgnoreSeconds As Double, ByVal BoundarySeconds As Double, ByVal PercentOfMax As Double,
                                                  ByVal WorkBackwards As Boolean, ByVal ZeroCrossingType As String,
                                                  ByVal DataPoints() As Double, ByVal AutoGained() As Double, ByVal TotalDataPoints As Integer) As Integer
        Dim First, Last As Integer
        Dim Largest As Double = SearchWindow(SKData, DataStart, SampleRate, IgnoreSeconds, BoundarySeconds, TotalDataPoints, First, Last)
        If Largest <= 0 Then Return 0
        Dim Threshold As Double = Largest * PercentOfMax
        For i As Integer = First To Last
            If Math.Abs(SKData(i)) >= Threshold Then
                If Not WorkBackwards Then Return i
                Return SnapBackToZeroCrossing(If(ZeroCrossingType = "SKFILTER", SKData, If(ZeroCrossingType = "AUTOGAINED", AutoGained, DataPoints)), i, First)
            End If
        Next i
        Return 0
    End Function

    ''' <summary>
    ''' The kick is the first sample of the auto-gained trace in the window that reaches PercentOfMax
    ''' of the window's largest magnitude and is followed, within LookAheadSeconds, by at least
    ''' Multiple significant peaks (local maxima of the magnitude of at least SignificantPeakPercent
    ''' of that largest magnitude): an echo rings for several cycles, a lone spike does not. When no
    ''' sample qualifies, the largest magnitude is the kick. WorkBackwards snaps back as in the SK
    ''' detector; the "SKFILTER" crossing type filters the auto-gained trace the way the viewer does.
    ''' </summary>
    Friend Function DetermineFluidKickViaAutogainedData(ByVal DataStart As Integer, ByVal SampleRate As Single,
                                                        ByVal IgnoreSeconds As Double, ByVal BoundarySeconds As Double, ByVal PercentOfMax As Double,
                                                        ByVal WorkBackwards As Boolean, ByVal ZeroCrossingType As String,
                                                        ByVal DataPoints() As Double, ByVal AutoGained() As Double, ByVal TotalDataPoints As Integer,
                                                        ByVal Multiple As Short, ByVal SignificantPeakPercent As Double, ByVal LookAheadSeconds As Double) As Integer
        Dim First, Last As Integer
        Dim Largest As Double = SearchWindow(AutoGained, DataStart, SampleRate, IgnoreSeconds, BoundarySeconds, TotalDataPoints, First, Last)
        If Largest <= 0 Then Return 0
        Dim Threshold As Double = Largest * PercentOfMax
        Dim Significant As Double = Largest * SignificantPeakPercent
        Dim LookAhead As Integer = CInt(LookAheadSeconds * SampleRate)
        Dim Kick As Integer = First
        For i As Integer = First To Last
            If Math.Abs(AutoGained(i)) > Math.Abs(AutoGained(Kick)) Then Kick = i
        Next i
        For i As Integer = First To Last
            If Math.Abs(AutoGained(i)) >= Threshold Then
                Dim Peaks As Integer = 0
                For j As Integer = i + 1 To Math.Min(i + LookAhead, TotalDataPoints - 2)
                    Dim m As Double = Math.Abs(AutoGained(j))
                    If m >= Significant AndAlso m >= Math.Abs(AutoGained(j - 1)) AndAlso m > Math.Abs(AutoGained(j + 1)) Then Peaks += 1
                Next j
                If Peaks >= Multiple Then Kick = i : Exit For
            End If
        Next i
        If Not WorkBackwards Then Return Kick
        Dim Trace() As Double = AutoGained
        If ZeroCrossingType = "SKFILTER" Then
            Trace = New Double(AutoGained.Length - 1) {}
            SKFilter(AutoGained, Trace, 32767)
        ElseIf ZeroCrossingType <> "AUTOGAINED" Then
            Trace = DataPoints
        End If
        Return SnapBackToZeroCrossing(Trace, Kick, First)
    End Function

    ''' <summary>
    ''' Sets First and Last to the searched samples and returns the largest magnitude of Trace
    ''' between them (0 when there is nothing to search).
    ''' </summary>
    Private Function SearchWindow(ByVal Trace() As Double, ByVal DataStart As Integer, ByVal SampleRate As Single, ByVal IgnoreSeconds As Double,
                                  ByVal BoundarySeconds As Double, ByVal TotalDataPoints As Integer,
                                  ByRef First As Integer, ByRef Last As Integer) As Double
        First = Math.Max(DataStart + CInt(IgnoreSeconds * SampleRate), 1)
        Last = Math.Min(DataStart + CInt(BoundarySeconds * SampleRate), TotalDataPoints - 2)
        Dim Largest As Double = 0
        For i As Integer = First To Last
            Largest = Math.Max(Largest, Math.Abs(Trace(i)))
        Next i
        Return Largest
    End Function

    ''' <summary>
    ''' Walks back from Index while the previous sample of Trace has the same sign, and returns the
    ''' first sample of that run: the sample just after the zero crossing where the lobe begins. It
    ''' stops at First, so the kick never moves into the ignored part of the shot.
    ''' </summary>
    Private Function SnapBackToZeroCrossing(ByVal Trace() As Double, ByVal Index As Integer, ByVal First As Integer) As Integer
        Dim Sign As Integer = Math.Sign(Trace(Index))
        Do While Index > First AndAlso Sign <> 0 AndAlso Math.Sign(Trace(Index - 1)) = Sign
            Index -= 1
        Loop
        Return Index
    End Function

End Module
