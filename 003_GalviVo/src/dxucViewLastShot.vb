Imports DevExpress.XtraEditors
Imports System.IO.Ports
Public Class dxucViewLastShot

    ''' <summary>
    ''' Every status, header and block read on this panel goes through this port.
    ''' </summary>
    Public Sub New(ByRef thisSerialPort As SerialPort)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ConnectedSerialPort = thisSerialPort

    End Sub

    Private ConnectedSerialPort As SerialPort

    ''' <summary>
    ''' This is passed to ReadShotBlockBytes. It is not set by the constructor.
    ''' </summary>
    Friend fMainForm As dxfrmCommunications

    Private Sub sbtnGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbtnGo.Click

        ' Results stay hidden until both charts plot, so an aborted fetch never leaves the
        ' previous shot's charts on screen.
        xtcMostRecentShot.Visible = False
        gcViews.Visible = False

        Dim ReadSuccessful As Boolean = False
        Dim FFSHeader As modRead.FFSHeader_Type


        Dim ShotBlockID As Short
        Dim ShotBlock() As Byte
        Dim ShotSegmentData() As Byte

        Dim intBytesRead As UShort
        Dim intBytesToRead As UShort

        Dim strMessage As String = ""

        Dim ReadStatusCommand As New modReadStatus.ReadStatusCommand_Type()
        Dim ReadStatus As New modReadStatus.ReadStatusResponse_Type()

        'Read the ELNOTIX device status:
        Call modReadStatus.Init_ReadStatusCommand(ReadStatusCommand)
        ReadStatus.SentPacket = modReadStatus.ToBytes_ReadStatusCommand(ReadStatusCommand, True)

        ReadStatus.ReceivedPacket = modPackets.GetPacket(ConnectedSerialPort, My.Settings.TOMS_ReadStatus, My.Settings.TA_ReadStatus, _
                         My.Settings.PBMS_ReadStatus, My.Settings.PAMS_ReadStatus, ReadSuccessful, strMessage, ReadStatus.SentPacket, intBytesRead, intBytesToRead)

        ' ReadSuccessful is True when the status packet was read successfully. False leads to the
        ' error branch.
        If ReadSuccessful Then
            ReadStatus = modReadStatus.Parse_ReadStatusCommand(ReadStatus.SentPacket, ReadStatus.ReceivedPacket, ReadStatusCommand.CRC, intBytesRead, intBytesToRead)
            My.Settings.FirmwareVersionELNOTIX = ReadStatus.FirmwareVersion.ToString
            My.Settings.DeviceClockTime = ReadStatus.Time.DateTime
            My.Settings.TotalDeviceBlocks = ReadStatus.FFSInfo.TotalBlocks

            My.Settings.DeviceLastShotBlockID = ReadStatus.Shot.Last.Value

            My.Settings.DeviceBlockSize = ReadStatus.FFSInfo.BlockSize

            My.Settings.DeviceWellName = ReadStatus.Schedule.Header.Well.Name
            My.Settings.DeviceUWI = ReadStatus.Schedule.Header.Well.UWI

            My.Settings.ScheduleBlockID = ReadStatus.Schedule.Handle.Value
            My.Settings.ScheduleState = ReadStatus.Schedule.StateValue

            ' Settings are saved before the shot block ID is validated, so an out-of-range ID is
            ' still persisted as DeviceLastShotBlockID.
            My.Settings.Save()

            If ReadStatus.Shot.State = modAcousticShot.ShotState_Enum.ShotState_ReadData Then
            End If

        Else
            Dim RetVal As DialogResult

            RetVal = XtraMessageBox.Show("Unable to read status information - please try again!", "View Most Recent Shot Failed!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        ShotBlockID = ReadStatus.Shot.Last.Value


        ' Valid IDs run from 0 to TotalDeviceBlocks - 1, using the value just saved from this
        ' status read. For example, 4096 blocks allows 0 to 4095.
        If ShotBlockID < 0 Or ShotBlockID > My.Settings.TotalDeviceBlocks - 1 Then

            Dim RetVal As DialogResult

            RetVal = XtraMessageBox.Show("There is currently no record of the last shot Block ID!", "No Record of Shot!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub

        End If

        '** Make sure that the DataType in the Block Header says 'Acoustic Shot Data':
        FFSHeader = modRead.ReadBlockHeader(ShotBlockID, ConnectedSerialPort)
        ' Each header check aborts on its own. A block must hold acoustic shot data, still be
        ' allocated, and have finished recording.
        If FFSHeader.DataType <> modPackets.FFSDataType_Type.ACOUSTIC_SHOT Then
            Dim RetVal As DialogResult

            RetVal = XtraMessageBox.Show(String.Format("Block {0:###,##0} does not contain Acoustic Shot data!", ShotBlockID), "No Shot Data in Block!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If Not FFSHeader.Allocated Then
            ' because its erased!
            Dim RetVal As DialogResult

            RetVal = XtraMessageBox.Show(String.Format("Block {0:###,##0} has been De-Allocated!", ShotBlockID), "Block Erased!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If Not FFSHeader.Completed Then
            ' recording not complete
            Dim RetVal As DialogResult

            RetVal = XtraMessageBox.Show(String.Format("Block {0:###,##0} - recording has not been completed - please try again!", ShotBlockID), "Record Incomplete!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        '** *ALSO* check to make sure that the Shot Header has sample segment data. Take no chances here:
        Dim ShotHeader As modAcousticShot.ShotHeader_Type = modAcousticShot.ReadAcousticShotHeader(ShotBlockID, ConnectedSerialPort)
        If Not ShotHeader.boolReadSuccessful Then
            Dim RetVal As DialogResult

            RetVal = XtraMessageBox.Show(String.Format("Block {0:###,##0} - unable to successfully retrieve Shot Header - please try again!", ShotBlockID), "Shot Header Error!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' A shot with no segments or a non-positive sample rate is rejected before any segment
        ' data is read.
        If ShotHeader.TotalSampleSegments = 0 Or ShotHeader.SampleRate <= 0 Then
            Dim RetVal As DialogResult

            RetVal = XtraMessageBox.Show(String.Format("Block {0:###,##0} does not contain any valid compressed Acoustic Shot Data!", ShotBlockID), "Shot Header Error!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        '** NOTE: upon success, contains the ENTIRE block of shot data: header, segment data(KEY FOR US), and footer
        '**       use ShotHeader.DataHeader.DataLength bytes for the segment data (ShotHeader.DataHeader.DataLength -252 to be exact).
        ShotBlock = modAcousticShot.ReadShotBlockBytes(fMainForm, ShotHeader, ConnectedSerialPort, ShotBlockID, ReadSuccessful, strMessage, True, True)
        ' The same flag convention applies here. A False flag or any returned message aborts the
        ' fetch, and the flag is cleared before exiting.
        If Not ReadSuccessful Or strMessage.Length > 0 Then
            ReadSuccessful = False

            Dim RetVal As DialogResult

            RetVal = XtraMessageBox.Show(strMessage, "Shot Data Retrieve Failed!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        ReDim ShotSegmentData(-1)
        ' The segment data starts at byte 256 of the block and is DataLength - 252 bytes long. For
        ' example, DataLength 1252 copies 1000 bytes from offsets 256 to 1255. ReDim takes an
        ' upper bound, hence the - 1.
        ReDim ShotSegmentData(ShotHeader.DataHeader.DataLength - 252 - 1)
        Array.Copy(ShotBlock, 256, ShotSegmentData, 0, ShotHeader.DataHeader.DataLength - 252)

        Dim ShotSampleData() As Integer
        ShotSampleData = modAcousticShot.ParseAcousticShotData(ShotHeader, ShotSegmentData)
        If ShotSampleData Is Nothing Then
            Dim RetVal As DialogResult

            RetVal = XtraMessageBox.Show("No usable samples found!", "Shot Data Retrieve Failed!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Each array holds cstMaximumSignalPoints + 1 entries. The sample count copied in below
        ' must not exceed that.
        Dim arrSignal(modViewSignals.cstMaximumSignalPoints) As Double
        Dim SKSignal(modViewSignals.cstMaximumSignalPoints) As Double
        Dim AGSignal(modViewSignals.cstMaximumSignalPoints) As Double


        Dim i As Integer  ' generic counter
        Dim intCount As Integer


        '** Convert the Shot Data Array to the array that you want to plot:
        intCount = ShotSampleData.Length

        ' The order matters. arrSignal is rescaled first, and the auto-gain works on a copy so the
        ' raw trace stays un-gained. The start-kick filter then reads the auto-gained copy and
        ' writes into SKSignal.
        For i = 0 To intCount - 1
            arrSignal(i) = CDbl(ShotSampleData(i))
        Next

        '** Re-scale the signal such that the peak signal is *exactly* +/-32767:
        '** modViewSignals.ReScaleValues takes 3 arguments:
        '** 1. The maximum value - set to 32767
        '** 2. The signal to be rescaled
        '** 3. The number of points to scale
        modViewSignals.ReScaleValues(32767, arrSignal, intCount)

        '** Copy the signal that will be Auto-Gained and Start-Kick Filtered:
        Array.Copy(arrSignal, 0, AGSignal, 0, intCount)

        '** Apply the Auto-Gain to the copied array:
        '** 3 arguments are required for modViewSignals.AutoGainSignal:
        '** 1. The maximum value - set to 32767
        '** 2. The array to be auto-gained
        '** 3. The number of points in the signal
        modViewSignals.AutoGainSignal(32767, AGSignal, intCount)

        '** Apply the Start-Kick Filter to the auto-gained array:
        '** modViewSignals.SKFilter takes 3 arguments:
        '** 1. The signal to be filtered
        '** 2. The filtered signal
        '** 3. The maximum value of the signal (32767)
        modViewSignals.SKFilter(AGSignal, SKSignal, 32767)


        ' get coefficients cause we will display pressures
        Dim Coeff As modCoefficients.CalibrationCoeffients_Type
        Dim MaxBlockId As Short

        Coeff = modCoefficients.GetCoefficients(ConnectedSerialPort, MaxBlockId)

        ' The pressure is formatted to one decimal place. For example, 1234.56 becomes "1234.6
        ' kPag". Only the strip chart receives this text.
        Dim p_str As String = String.Format("{0:0.0} kPag", modCoefficients.CalculateGaugePressure(ShotHeader.ADCPressure, ShotHeader.ADCTemperature, Coeff))


        ' If the full chart fails, the strip chart is not attempted and the results stay hidden.
        If modPlotDeviceShot.PlotFullChartFromDevice(cfxFull, ShotHeader, arrSignal, SKSignal, AGSignal, intCount) = False Then
            '** If a false is returned then an error occurred.  Exit the procedure with error
            Dim RetVal As DialogResult

            RetVal = XtraMessageBox.Show("Unable to plot full chart!", "Charting Error!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        '** NOTE: A False return value indicates a charting error occurred
        If modPlotDeviceShot.PlotStripChartFromDevice(cfxStripChart, ShotHeader, p_str, arrSignal, SKSignal, AGSignal, intCount) = False Then
            '** If a false is returned then an error occurred.
            Dim RetVal As DialogResult

            RetVal = XtraMessageBox.Show("Unable to plot strip chart!", "Charting Error!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        xtcMostRecentShot.Visible = True
        gcViews.Visible = True
    End Sub
 

#Region " Full Chart Events "

    ''' <summary>
    ''' Clicking the full chart re-centres the strip chart's scroll view on the clicked time and
    ''' keeps the current view width.
    ''' </summary>
    Private Sub cfxFull_MouseClick(ByVal sender As Object, ByVal e As DravoTec.WinForms.HitTestEventArgs) Handles cfxFull.MouseClick

        ' This converts the clicked pixel to an X-axis value in seconds, the unit the strip
        ' chart's scroll view uses.
        Dim dblMousePosition As Double = cfxFull.AxisX.PixelToValue(e.X)

        Select Case e.HitType

            Case DravoTec.WinForms.HitType.Point, _
                DravoTec.WinForms.HitType.AxisLabel, _
                DravoTec.WinForms.HitType.AxisTitle, _
                DravoTec.WinForms.HitType.ChartArea, _
                DravoTec.WinForms.HitType.GridLine, _
                DravoTec.WinForms.HitType.LegendItem, _
                DravoTec.WinForms.HitType.Series, DravoTec.WinForms.HitType.LegendBox

                Dim dblMaxValue As Double
                Dim dblMinValue As Double
                Dim dblViewMax As Double
                Dim dblViewMin As Double

                cfxStripChart.AxisX.GetScrollView(dblViewMin, dblViewMax)

                ' When centring would start before 0, the view is pinned to start at 0. For
                ' example, a 4-second view clicked at 1 s becomes 0-4, and clicked at 20 s becomes
                ' 18-22.
                If dblMousePosition - ((dblViewMax - dblViewMin) / 2) < 0 Then
                    dblMinValue = 0
                    dblMaxValue = 0 + (dblViewMax - dblViewMin)
                Else
                    dblMinValue = dblMousePosition - ((dblViewMax - dblViewMin) / 2)
                    dblMaxValue = dblMousePosition + ((dblViewMax - dblViewMin) / 2)
                End If

                cfxStripChart.AxisX.SetScrollView(dblMinValue, dblMaxValue)

            Case Else

        End Select

    End Sub

#End Region

    ''' <summary>
    ''' Series index 0 is the raw signal on both charts. This must match the series order the
    ''' plotting routines use. Changes made while the control is disabled are ignored.
    ''' </summary>
    Private Sub ceditViewRawSignal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ceditViewRawSignal.CheckedChanged
        With cfxFull
            If Me.Enabled Then
                .Series(0).Visible = ceditViewRawSignal.Checked
            End If
        End With

        With cfxStripChart
            If Me.Enabled Then
                .Series(0).Visible = ceditViewRawSignal.Checked
            End If
        End With


    End Sub

    ''' <summary>
    ''' Series index 1 is the start-kick trace on both charts.
    ''' </summary>
    Private Sub ceditViewStartKickFilter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ceditViewStartKickFilter.CheckedChanged
        With cfxFull
            If Me.Enabled Then
                .Series(1).Visible = ceditViewStartKickFilter.Checked
            End If
        End With

        With cfxStripChart
            If Me.Enabled Then
                .Series(1).Visible = ceditViewStartKickFilter.Checked
            End If
        End With


    End Sub

    ''' <summary>
    ''' Series index 2 is the auto-gained trace on both charts.
    ''' </summary>
    Private Sub ceditViewAveragedData_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ceditViewAveragedData.CheckedChanged
        With cfxFull
            If Me.Enabled Then
                .Series(2).Visible = ceditViewAveragedData.Checked
            End If
        End With

        With cfxStripChart
            If Me.Enabled Then
                .Series(2).Visible = ceditViewAveragedData.Checked
            End If
        End With


    End Sub
End Class
