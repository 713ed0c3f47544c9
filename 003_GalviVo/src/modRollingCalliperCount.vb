Option Explicit On

Imports DravoTec.WinForms

Module modRollingCalliperCount

    ''' <summary>
    ''' One marked ten-collar spacing: Start and End are sample indices, the seconds are the same
    ''' positions divided by the sample rate (rounded to 4 places by the callers).
    ''' </summary>
    Public Structure SpacingsArrayStructure
        Public UniqueID As Integer
        Public StartTenCollarSpacing As Integer
        Public EndTenCollarSpacing As Integer
        Public StartAtSeconds As Double
        Public EndAtSeconds As Double
    End Structure

    ''' <summary>
    ''' Builds the counting traces (auto-averaged, collar-filtered, peaks-only) the way the shot
    ''' viewer does, keeping the start and kick the caller set even when GetAcousticSignal would
    ''' detect its own.
    ''' </summary>
    Friend Function GetCountingTraces(ByVal DataSamples() As Integer, ByVal ShotSampleRate As Single, ByRef SignalTrace As structAcousticSignal,
                                      ByRef strErrorMessage As String, ByVal pf As dxfrmProgress) As Boolean
        Dim DataStart As Integer = SignalTrace.DataStart, FluidKick As Integer = SignalTrace.FluidKick
        GetCountingTraces = GetAcousticSignal(DataSamples, ShotSampleRate, SignalTrace, strErrorMessage, pf)
        SignalTrace.DataStart = DataStart
        SignalTrace.FluidKick = FluidKick
    End Function

    ''' <summary>
    ''' Plots series 0 auto-gained and averaged, 1 collar-filtered and 2 peaks-only against seconds,
    ''' titled with the UWI, the shot time and the notes, in a 1.5 s scrolling view like the viewer's
    ''' strip chart. Returns False on any error.
    ''' </summary>
    Friend Function PlotRollingCalliperChart(ByVal thisChart As DravoTec.WinForms.Chart, ByVal SignalTrace As structAcousticSignal, ByVal strUWI As String,
                                             ByVal ShotDateTime As DateTime, ByVal strNotes As String, ByVal ShotSampleRate As Single) As Boolean
        On Error GoTo PlotError
        With thisChart
            .Data.Series = 3
            .Data.Points = SignalTrace.TotalDataPoints
            .AxisX.AutoScroll = True
            .AxisX.SetScrollView(0, 1.5)
            For i As Integer = 0 To SignalTrace.TotalDataPoints - 1
                For s As Integer = 0 To 2
                    .Data.X(s, i) = (i + 1) / ShotSampleRate
                Next s
                .Data.Y(0, i) = SignalTrace.AutoAveragedData(i)
                .Data.Y(1, i) = SignalTrace.CollarFilteredData(i)
                .Data.Y(2, i) = SignalTrace.PeaksOnlyData(i)
            Next i
            SetTitles(thisChart, {strUWI, String.Format("{0:yyyy-MMM-dd  HH:mm:ss}", ShotDateTime), strNotes})
            .AxisY.Min = -1 * (2 ^ 15 - 1)
            .AxisY.Max = CInt(2 ^ 15 - 1)
        End With
        Return True
PlotError:
        Return False
    End Function

    ''' <summary>
    ''' Collars between DataStart and EndSample: the sum over those samples of 1 / (collar period),
    ''' where the period (samples per collar) is
    ''' - inside a marked spacing: its length / 10, so a whole spacing counts exactly 10;
    ''' - between two spacings: interpolated linearly from the earlier one's period at its end to the
    '''   later one's period at its start;
    ''' - before the first or after the last spacing: that spacing's period.
    ''' Only the first TotalSpacings entries count; empty ones (start = end) are skipped. Returns 0
    ''' with no usable spacing or when EndSample is not after DataStart.
    ''' </summary>
    Friend Function CalculateRollingCalliperCount(ByVal DataStart As Integer, ByVal EndSample As Integer, ByVal Spacings() As SpacingsArrayStructure,
                                                  ByVal TotalSpacings As Integer) As Double
        If Spacings Is Nothing Then Return 0
        Dim Marked = Spacings.Take(TotalSpacings).Where(Function(s) s.StartTenCollarSpacing <> s.EndTenCollarSpacing).
            Select(Function(s) New With {.StartAt = Math.Min(s.StartTenCollarSpacing, s.EndTenCollarSpacing),
                                         .EndAt = Math.Max(s.StartTenCollarSpacing, s.EndTenCollarSpacing),
                                         .Period = Math.Abs(s.EndTenCollarSpacing - s.StartTenCollarSpacing) / 10}).
            OrderBy(Function(s) s.StartAt).ToArray()
        If Marked.Length = 0 Then Return 0
        Dim Count As Double = 0
        Dim n As Integer = 0 ' the first spacing that does not end at or before the sample
        For x As Integer = DataStart To EndSample - 1
            Do While n < Marked.Length - 1 AndAlso x >= Marked(n).EndAt
                n += 1
            Loop
            Dim Period As Double = Marked(n).Period
            If x < Marked(n).StartAt And n > 0 Then
                Dim Before = Marked(n - 1)
                Period = Before.Period + (Marked(n).Period - Before.Period) * (x - Before.EndAt) / (Marked(n).StartAt - Before.EndAt)
            End If
            Count += 1 / Period
        Next x
        Return Count
    End Function

End Module
