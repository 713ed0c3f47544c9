Imports DravoTec.WinForms

''' <summary>
''' Plots a shot read from the device, as modViewSignals.PlotFullChart/PlotStripChart plot a
''' shot file, but with the three traces of dxucViewLastShot: series 0 raw, 1 start-kick trace,
''' 2 auto-gained. X is (index + 1) / sample rate in seconds.
''' </summary>
Module modPlotDeviceShot

    ''' <summary>
    ''' Titles: well name and UWI. Returns False on any error.
    ''' </summary>
    Friend Function PlotFullChartFromDevice(ByVal thisChart As Chart, ByVal ShotHeader As modAcousticShot.ShotHeader_Type, _
                                            ByVal RawSignal() As Double, ByVal StartKickTrace() As Double, ByVal AutoGained() As Double, _
                                            ByVal TotalDataPoints As Integer) As Boolean
        Return PlotDeviceTraces(thisChart, ShotHeader, RawSignal, StartKickTrace, AutoGained, TotalDataPoints, _
                                ShotHeader.Well.Name, ShotHeader.Well.UWI, "")
    End Function

    ''' <summary>
    ''' Titles: shot time, notes and the gauge pressure. The view opens on the first 1.5 seconds
    ''' and Y is fixed at +/-32767. Returns False on any error.
    ''' </summary>
    Friend Function PlotStripChartFromDevice(ByVal thisChart As Chart, ByVal ShotHeader As modAcousticShot.ShotHeader_Type, _
                                             ByVal strPressure As String, ByVal RawSignal() As Double, ByVal StartKickTrace() As Double, _
                                             ByVal AutoGained() As Double, ByVal TotalDataPoints As Integer) As Boolean
        If Not PlotDeviceTraces(thisChart, ShotHeader, RawSignal, StartKickTrace, AutoGained, TotalDataPoints, _
                                String.Format("{0:yyyy-MMM-dd  HH:mm:ss}", ShotHeader.Time.DateTime), ShotHeader.DataHeader.Notes, _
                                "ELNOTIX Gauge Pressure = " & strPressure) Then Return False

        On Error GoTo PlotStripChartError
        With thisChart
            .AxisX.AutoScroll = True
            .AxisX.SetScrollView(0, 1.5)
            .AxisY.Min = -1 * (CDbl(2 ^ 15 - 1))
            .AxisY.Max = CInt(2 ^ 15 - 1)
        End With
        Return True

PlotStripChartError:
        Return False
    End Function

    Private Function PlotDeviceTraces(ByVal thisChart As Chart, ByVal ShotHeader As modAcousticShot.ShotHeader_Type, _
                                      ByVal RawSignal() As Double, ByVal StartKickTrace() As Double, ByVal AutoGained() As Double, _
                                      ByVal TotalDataPoints As Integer, ByVal ParamArray strTitles() As String) As Boolean
        Dim sngSampleRate As Single = CSng(ShotHeader.SampleRate) / 1000
        Dim intPoint As Integer

        On Error GoTo PlotDeviceTracesError

        With thisChart
            .Data.Series = 3
            .Data.Points = TotalDataPoints

            For intPoint = 0 To TotalDataPoints - 1
                .Data.X(0, intPoint) = (intPoint + 1) / sngSampleRate
                .Data.Y(0, intPoint) = RawSignal(intPoint)
                .Data.X(1, intPoint) = (intPoint + 1) / sngSampleRate
                .Data.Y(1, intPoint) = StartKickTrace(intPoint)
                .Data.X(2, intPoint) = (intPoint + 1) / sngSampleRate
                .Data.Y(2, intPoint) = AutoGained(intPoint)
            Next intPoint

            .Titles.Clear()
            For Each strTitle As String In strTitles
                If strTitle.Length > 0 Then
                    Dim Title As New TitleDockable
                    Title.Text = strTitle
                    .Titles.Add(Title)
                    Title.Font = New Font(Title.Font, FontStyle.Bold)
                    Title.Dock = DockArea.Top
                End If
            Next
        End With

        Return True

PlotDeviceTracesError:
        Return False
    End Function

End Module
