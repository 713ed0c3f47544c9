Imports System.IO.Ports

''' <summary>
''' A serial line made of a socat pty pair; the program's side is opened as a SerialPort (the
''' test process needs LD_PRELOAD=ptyshim.so for that), and with a device the stand-in
''' (ELNOTIX_DEVICE_EXE, else stubs/ELNOTIXDevice/bin/Debug/net48/ELNOTIXDevice.exe under the
''' repository) answers on the other end through mono.
''' </summary>
Public Class DeviceLine
    Implements IDisposable

    Friend Port As SerialPort
    Private ReadOnly Started As New Collections.Generic.List(Of Diagnostics.Process)
    Private ReadOnly Stem As String = Path.Combine(Path.GetTempPath(), "elnotix-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Me.New(True)
    End Sub

    Friend Sub New(ByVal WithDevice As Boolean)
        Start("socat", String.Format("pty,raw,echo=0,link={0}A pty,raw,echo=0,link={0}B", Stem))
        Dim sw = Diagnostics.Stopwatch.StartNew()
        Do Until File.Exists(Stem & "A") And File.Exists(Stem & "B") Or sw.ElapsedMilliseconds > 5000
            Threading.Thread.Sleep(20)
        Loop
        If WithDevice Then
            Dim exe = Environment.GetEnvironmentVariable("ELNOTIX_DEVICE_EXE")
            If String.IsNullOrEmpty(exe) Then exe = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, _
                "../../../../../../stubs/ELNOTIXDevice/bin/Debug/net48/ELNOTIXDevice.exe"))
            Start("mono", String.Format("""{0}"" {1}B", exe, Stem)).StandardOutput.ReadLine()
        End If
        Port = New SerialPort(Stem & "A", 230400)
        Port.Open()
    End Sub

    Private Function Start(ByVal FileName As String, ByVal Arguments As String) As Diagnostics.Process
        Dim p = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo(FileName, Arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Started.Insert(0, p)   ' stopped last-started first
        Return p
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Port IsNot Nothing Then Port.Close()
        For Each p In Started
            If Not p.HasExited Then p.Kill()
            p.WaitForExit()
        Next
        File.Delete(Stem & "A")   ' a killed socat leaves its links
        File.Delete(Stem & "B")
    End Sub
End Class

Public Class DeviceTests
    Implements IClassFixture(Of DeviceLine)

    Private ReadOnly Port As SerialPort

    Public Sub New(ByVal Line As DeviceLine)
        Port = Line.Port
    End Sub

    Private Function ReadStatus(ByRef Successful As Boolean) As modReadStatus.ReadStatusResponse_Type
        Dim cmd As New modReadStatus.ReadStatusCommand_Type
        Dim rs As New modReadStatus.ReadStatusResponse_Type
        Dim msg As String = ""
        Dim bytesRead, bytesToRead As UShort
        modReadStatus.Init_ReadStatusCommand(cmd)
        rs.SentPacket = modReadStatus.ToBytes_ReadStatusCommand(cmd, True)
        rs.ReceivedPacket = modPackets.GetPacket(Port, 975, 4, 0, 25, Successful, msg, rs.SentPacket, bytesRead, bytesToRead)
        Assert.Equal(bytesToRead, bytesRead)
        ' An answer must repeat the CRC of the command it answers.
        Assert.Equal(-1S, modReadStatus.Parse_ReadStatusCommand(rs.SentPacket, rs.ReceivedPacket, cmd.CRC Xor 1US, bytesRead, bytesToRead).Shot.Last.Value)
        Return modReadStatus.Parse_ReadStatusCommand(rs.SentPacket, rs.ReceivedPacket, cmd.CRC, bytesRead, bytesToRead)
    End Function

    <Fact>
    Public Sub ReadStatusRoundTrip()
        Dim ok As Boolean
        Dim rs = ReadStatus(ok)

        Assert.True(ok)
        Assert.Equal("2.1.0.7", rs.FirmwareVersion.ToString)
        Assert.InRange((rs.Time.DateTime - Date.Now).TotalSeconds, -60, 60)
        Assert.Equal(128US, rs.FFSInfo.TotalBlocks)
        Assert.Equal(32768US, rs.FFSInfo.BlockSize)
        Assert.Equal(57S, rs.Shot.Last.Value)
        Assert.Equal("STAND-IN 6-21", rs.Schedule.Header.Well.Name)
    End Sub

    <Fact>
    Public Sub ShotReadThroughStandIn()
        Dim ok As Boolean
        Dim msg As String = ""
        Dim id As Short = ReadStatus(ok).Shot.Last.Value
        Dim ffs = modRead.ReadBlockHeader(id, Port)
        Assert.Equal(modPackets.FFSDataType_Type.ACOUSTIC_SHOT, ffs.DataType)
        Assert.True(ffs.Allocated And ffs.Completed)

        Dim hdr = modAcousticShot.ReadAcousticShotHeader(id, Port)
        Dim block = modAcousticShot.ReadShotBlockBytes(Nothing, hdr, Port, id, ok, msg, True, True)
        Assert.True(ok, msg)
        Dim data(CInt(hdr.DataHeader.DataLength) - 253) As Byte
        Array.Copy(block, 256, data, 0, data.Length)
        Dim samples = modAcousticShot.ParseAcousticShotData(hdr, data)

        ' The stand-in's shot: 30 s, shot pulse at 1 s, echo at 6 s (its ring peaks 10 ms later).
        Dim rate = hdr.SampleRate / 1000.0
        Assert.Equal(CInt(30 * rate), samples.Length)
        Dim loudest = Function(a As Integer, b As Integer) Enumerable.Range(a, b - a).OrderBy(Function(i) -Math.Abs(samples(i))).First() / rate
        Assert.InRange(loudest(0, samples.Length), 1.0, 1.02)
        Assert.InRange(loudest(CInt(3 * rate), samples.Length), 6.0, 6.02)

        Dim coeffBlock As Short
        Dim coeff = modCoefficients.GetCoefficients(Port, coeffBlock)
        Assert.Equal(1200.0, modCoefficients.CalculateGaugePressure(hdr.ADCPressure, hdr.ADCTemperature, coeff), 6)

        ' A footer that does not match the bytes before it fails the read.
        hdr.DataHeader.DataLength -= 2UI
        modAcousticShot.ReadShotBlockBytes(Nothing, hdr, Port, id, ok, msg, True, True)
        Assert.False(ok)
        Assert.Contains("CRC", msg)
    End Sub

    <Fact>
    Public Sub RefusedReadIsReported()
        Dim msg As String = ""
        Assert.Null(modRead.ReadBlockBytes(Port, 500, 0, 4, msg))
        Assert.Contains("refused", msg)
        Assert.False(modRead.ReadBlockHeader(500, Port).Allocated)
    End Sub

    <Fact>
    Public Sub SilentLineGivesUpAfterItsAttempts()
        Using line As New DeviceLine(False)
            Dim ok As Boolean = True
            Dim msg As String = ""
            Dim bytesRead, bytesToRead As UShort
            Dim cmd As New modReadStatus.ReadStatusCommand_Type
            modReadStatus.Init_ReadStatusCommand(cmd)
            Dim sw = Diagnostics.Stopwatch.StartNew()
            modPackets.GetPacket(line.Port, 200, 3, 0, 0, ok, msg, modReadStatus.ToBytes_ReadStatusCommand(cmd, True), bytesRead, bytesToRead)
            Assert.False(ok)
            Assert.Equal("The device did not answer.", msg)
            Assert.InRange(sw.ElapsedMilliseconds, 550, 3000)
        End Using
    End Sub

End Class
