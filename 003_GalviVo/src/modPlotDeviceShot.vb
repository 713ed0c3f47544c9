''' <summary>
''' Plots a shot read from the device with modViewSignals.PlotFullChart/PlotStripChart, as a shot
''' file is plotted, in the three series dxucViewLastShot shows: 0 raw, 1 start-kick trace,
''' 2 auto-gained. Those routines fill five series; the device has no collar-filtered (3) or
''' peaks-only (4) trace, so these stay empty and hidden.
''' </summary>
Module modPlotDeviceShot

    ''' <summary>
    ''' Titles: well name and UWI. Returns False on any error.
    ''' </summary>
    Friend Function PlotFullChartFromDevice(ByVal thisChart As DravoTec.WinForms.Chart, ByVal ShotHeader As modAcousticShot.ShotHeader_Type, _
                                            ByVal RawSignal() As Double, ByVal StartKickTrace() As Double, ByVal AutoGained() As Double, _
                                            ByVal TotalDataPoints As Integer) As Boolean
        Return PlotFullChart(thisChart, DeviceTraces(RawSignal, StartKickTrace, AutoGained, TotalDataPoints), ShotHeader.Well.Name, ShotHeader.Well.UWI, "", _
                             CSng(ShotHeader.SampleRate) / 1000) AndAlso HideMissingTraces(thisChart)
    End Function

    ''' <summary>
    ''' Titles: shot time, notes and the gauge pressure; the view opens on the first 1.5 seconds and
    ''' Y is fixed at +/-32767. Returns False on any error.
    ''' </summary>
    Friend Function PlotStripChartFromDevice(ByVal thisChart As DravoTec.WinForms.Chart, ByVal ShotHeader As modAcousticShot.ShotHeader_Type, _
                                             ByVal strPressure As String, ByVal RawSignal() As Double, ByVal StartKickTrace() As Double, _
                                             ByVal AutoGained() As Double, ByVal TotalDataPoints As Integer) As Boolean
        Return PlotStripChart(thisChart, DeviceTraces(RawSignal, StartKickTrace, AutoGained, TotalDataPoints), _
                              String.Format("{0:yyyy-MMM-dd  HH:mm:ss}", ShotHeader.Time.DateTime), ShotHeader.DataHeader.Notes, _
                              "ELNOTIX Gauge Pressure = " & strPressure, CSng(ShotHeader.SampleRate) / 1000) AndAlso HideMissingTraces(thisChart)
    End Function

    Private Function DeviceTraces(ByVal RawSignal() As Double, ByVal StartKickTrace() As Double, ByVal AutoGained() As Double, _
                                  ByVal TotalDataPoints As Integer) As structAcousticSignal
        Dim SignalTrace As New structAcousticSignal
        SignalTrace.TotalDataPoints = TotalDataPoints
        SignalTrace.DataPoints = RawSignal
        SignalTrace.StartKickFilteredData = StartKickTrace
        SignalTrace.AutoAveragedData = AutoGained
        ReDim SignalTrace.CollarFilteredData(TotalDataPoints - 1)
        SignalTrace.PeaksOnlyData = SignalTrace.CollarFilteredData
        Return SignalTrace
    End Function

    Private Function HideMissingTraces(ByVal thisChart As DravoTec.WinForms.Chart) As Boolean
        thisChart.Series(3).Visible = False
        thisChart.Series(4).Visible = False
        Return True
    End Function

End Module
