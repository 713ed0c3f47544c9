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
    ''' <summary>
    ''' Processes are kept newest first, so Dispose stops the device program before the pty pair it
    ''' talks through.
    ''' </summary>
    Private ReadOnly Started As New Collections.Generic.List(Of Diagnostics.Process)
    ''' <summary>
    ''' A unique temporary path per line: the program's end of the pair is linked at Stem &amp; "A"
    ''' and the device's end at Stem &amp; "B", so lines in tests running side by side never share
    ''' links.
    ''' </summary>
    Private ReadOnly Stem As String = Path.Combine(Path.GetTempPath(), "elnotix-" & Guid.NewGuid().ToString("N"))

    ''' <summary>
    ''' xUnit's class fixture calls this parameterless constructor, so the fixture line always has a
    ''' device answering.
    ''' </summary>
    Public Sub New()
        Me.New(True)
    End Sub

    ''' <summary>
    ''' With WithDevice False nothing listens on the far end; the silent-line test uses this to make
    ''' the program's commands go unanswered.
    ''' </summary>
    Friend Sub New(ByVal WithDevice As Boolean)
        Start("socat", String.Format("pty,raw,echo=0,link={0}A pty,raw,echo=0,link={0}B", Stem))
        Dim sw = Diagnostics.Stopwatch.StartNew()
        ' And binds tighter than Or, so the wait ends once both links exist or after 5 s,
        ' whichever comes first.
        Do Until File.Exists(Stem & "A") And File.Exists(Stem & "B") Or sw.ElapsedMilliseconds > 5000
            Threading.Thread.Sleep(20)
        Loop
        If WithDevice Then
            Dim exe = Environment.GetEnvironmentVariable("ELNOTIX_DEVICE_EXE")
            ' Without the environment variable, the path is taken six directories up from the test
            ' output folder.
            If String.IsNullOrEmpty(exe) Then exe = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, _
                "../../../../../../stubs/ELNOTIXDevice/bin/Debug/net48/ELNOTIXDevice.exe"))
            ' ReadLine blocks until the device program writes its first line or ends its output,
            ' so the port is opened only after that.
            Start("mono", String.Format("""{0}"" {1}B", exe, Stem)).StandardOutput.ReadLine()
        End If
        ' The baud rate set here is the one the Go! test later expects to find in the saved
        ' settings.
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
            ' Kill only processes still running, but wait for every one, so each has exited before
            ' its links are deleted.
            If Not p.HasExited Then p.Kill()
            p.WaitForExit()
        Next
        File.Delete(Stem & "A")   ' a killed socat leaves its links
        File.Delete(Stem & "B")
    End Sub
End Class

''' <summary>
''' IClassFixture makes xUnit share one DeviceLine, one device program and one open port, across all
''' tests in this class; whatever the device holds (such as block 57) is the same for each of them.
''' </summary>
Public Class DeviceTests
    Implements IClassFixture(Of DeviceLine)

    Private ReadOnly Port As SerialPort

    Public Sub New(ByVal Line As DeviceLine)
        ' The port belongs to the fixture and is closed by its Dispose, not here.
        Port = Line.Port
    End Sub

    <Fact>
    Public Sub ReadStatusRoundTrip()
        Dim cmd As New modReadStatus.ReadStatusCommand_Type
        Dim ok As Boolean
        Dim msg As String = ""
        Dim bytesRead, bytesToRead As UShort
        modReadStatus.Init_ReadStatusCommand(cmd)
        Dim sent = modReadStatus.ToBytes_ReadStatusCommand(cmd, True)
        ' GetPacket sends the command bytes and returns the reply; ok and msg carry the outcome,
        ' and msg becomes the assertion's message when it fails.
        Dim received = modPackets.GetPacket(Port, 975, 4, 0, 25, ok, msg, sent, bytesRead, bytesToRead)
        Assert.True(ok, msg)
        Dim rs = modReadStatus.Parse_ReadStatusCommand(sent, received, cmd.CRC, bytesRead, bytesToRead)

        Assert.Equal("2.1.0.7", rs.FirmwareVersion.ToString)
        ' The device reports its own clock, so only a match within a minute of local time is
        ' required.
        Assert.InRange((rs.Time.DateTime - Date.Now).TotalSeconds, -60, 60)
        Assert.Equal(128US, rs.FFSInfo.TotalBlocks)
        Assert.Equal(57S, rs.Shot.Last.Value)
        Assert.Equal("STAND-IN 6-21", rs.Schedule.Header.Well.Name)
        ' An answer must repeat the CRC of the command it answers.
        Assert.Equal(-1S, modReadStatus.Parse_ReadStatusCommand(sent, received, cmd.CRC Xor 1US, bytesRead, bytesToRead).Shot.Last.Value)
    End Sub

    <Fact>
    Public Sub GoPlotsTheLastShotWithItsPressure()
        ' Any modal window Go! opens is answered OK every 300 ms; disposing the timer at the end
        ' of the Using stops it.
        Using uc As New dxucViewLastShot(Port), t = StartupTests.Answering(Windows.Forms.DialogResult.OK)
            uc.sbtnGo.PerformClick()

            ' The stand-in's shot: 30 s, shot pulse at 1 s, echo at 6 s (its ring peaks 10 ms later).
            Dim d = uc.cfxFull.Data
            ' 30 × 488.281 = 14648.43, which CInt rounds to 14648 points.
            Assert.Equal(CInt(30 * 488.281), d.Points)
            ' loudest(a) is the index of the sample with the largest absolute Y among those later
            ' than a seconds; loudest(3) skips the shot pulse and its ring and lands on the echo.
            Dim loudest = Function(a As Double) Enumerable.Range(0, d.Points).Where(Function(i) d.X(0, i) > a).OrderBy(Function(i) -Math.Abs(d.Y(0, i))).First()
            Assert.InRange(d.X(0, loudest(0)), 1.0, 1.02)
            Assert.InRange(d.X(0, loudest(3)), 6.0, 6.02)
            Assert.Equal("ELNOTIX Gauge Pressure = 1200.0 kPag", uc.cfxStripChart.Titles(2).Text)

            uc.ceditViewStartKickFilter.Checked = False
            ' Unchecking the kick filter hides series 1 only; series 0 and 2 stay visible.
            Assert.Equal({True, False, True}, {0, 1, 2}.Select(Function(i) uc.cfxStripChart.Series(i).Visible))
        End Using
        ' Go! saves the device's status; the port's settings must survive the save.
        Dim s = GalviVo.My.MySettings.Default
        ' Reload rereads the stored settings, so the assertions see what the save wrote rather
        ' than values held in memory.
        s.Reload()
        Assert.Equal(57S, s.DeviceLastShotBlockID)
        Assert.Equal("230400", s.BaudRate)
    End Sub

    <Fact>
    Public Sub ShotBlockFailingItsFooterCRCIsRefused()
        Dim ok As Boolean = True
        Dim msg As String = ""
        Dim hdr = modAcousticShot.ReadAcousticShotHeader(57, Port)
        ' Shrinking the declared data length by 2 moves where the block is taken to end, so its
        ' CRC check can no longer pass.
        hdr.DataHeader.DataLength -= 2UI
        ' ok starts True, so the assertion shows that the read itself cleared it.
        modAcousticShot.ReadShotBlockBytes(Nothing, hdr, Port, 57, ok, msg, True, True)
        Assert.False(ok)
        Assert.Contains("CRC", msg)
    End Sub

    <Fact>
    Public Sub RefusedReadIsReported()
        Dim msg As String = ""
        ' The device refuses this read; ReadBlockBytes then returns Nothing and explains in msg.
        Assert.Null(modRead.ReadBlockBytes(Port, 500, 0, 4, msg))
        Assert.Contains("refused", msg)
    End Sub

    <Fact>
    Public Sub SilentLineGivesUpAfterItsAttempts()
        ' A separate line with nobody at the far end; disposing it leaves the fixture's line
        ' untouched.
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
            ' The elapsed time must fall between 0.55 s and 3 s: the call neither gives up at once
            ' nor hangs.
            Assert.InRange(sw.ElapsedMilliseconds, 550, 3000)
        End Using
    End Sub

End Class
