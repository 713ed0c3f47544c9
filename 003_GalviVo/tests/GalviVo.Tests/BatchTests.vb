Imports System.Windows.Forms

''' <summary>
''' The main window's batch jobs, called as its commands call them, on the SELECTED rows. Message
''' boxes and dialogs are answered OK.
''' </summary>
Public Class BatchTests

    Private Const Rate As Double = TestFiles.SampleRate / 1000.0

    ''' <summary>
    ''' A main window listing shots 0.nrt to 2.nrt of a new folder, all SELECTED: 6 h apart, echoes
    ''' at 5000/5100/5200 (marked as kicks, with the start at 250 and their return times), collar
    ''' spacings 500-770, pressures 1000/1005/1010 kPag, an acoustic velocity count of 100, and
    ''' ManualPressure as the second shot's manually entered pressure.
    ''' </summary>
    Private Function MainWindow(ByRef Folder As String, Optional ByVal ManualPressure As Double = 0) As dxfrmStartup
        Folder = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(Folder)
        For k As Integer = 0 To 2
            Dim s = TestFiles.MakeShot(5000 + 100 * k)
            s.ShotHeader.Time.DateTime = New Date(2024, 5, 1).AddHours(6 * k)
            s.ShotHeader.ADCPressure = 110000 + 500 * k
            With s.AnalysisInfo
                .DataStart = 250 : .FluidKick = 5000 + 100 * k : .ReturnTime = Math.Round((.FluidKick - 250) / Rate, 4)
                .StartTenCollarSpacing = 500 : .EndTenCollarSpacing = 770 : .AcousticVelocityCount = 100
                .ManuallyEnteredPressure = If(k = 1, ManualPressure, 0)
            End With
            TestFiles.WriteShot(Path.Combine(Folder, k & ".nrt"), s)
        Next
        Dim f As New dxfrmStartup
        f.LoadFolder(Folder)
        For i As Integer = 0 To 2
            f.GridView1.GetDataRow(i)("SELECTED") = True
        Next
        Return f
    End Function

    Private Function Shot(ByVal Folder As String, ByVal k As Integer) As ShotFileInfo_type
        Return StartupTests.ReadShot(Path.Combine(Folder, k & ".nrt"))
    End Function

    <Fact>
    Public Sub DetectStartsMarksTheLoudestNoiseAndRecountsFromTheKick()
        Dim dir As String = Nothing
        Using f = MainWindow(dir), t = StartupTests.Answering(DialogResult.OK)
            DetectStarts(f, f.ShotData, f.GridView1, f.lcCurrentFolderPath.Text, "LOUDESTNOISE", 1.0, 0.0)
            ' The shot pulse's highest sample is the 3rd.
            Dim a = Shot(dir, 0).AnalysisInfo, row = f.GridView1.GetDataRow(0)
            Assert.Equal({252.0, Math.Round(4748 / Rate, 4), 175.852, 0.0}, {a.DataStart, a.ReturnTime, a.FixedCalliperCount, a.AcousticVelocityCount})
            Assert.Equal({252.0, a.ReturnTime, 175.852, 0.0}, {CDbl(row("START OF DATA")), CDbl(row("RETURN TIME (seconds)")), CDbl(row("FIXED CALLIPER COUNT")), CDbl(row("ACOUSTIC VELOCITY COUNT"))})
        End Using
        Directory.Delete(dir, True)
    End Sub

    Private Sub AssertKicksFound(ByVal f As dxfrmStartup, ByVal Folder As String)
        For k As Integer = 0 To 2
            Dim a = Shot(Folder, k).AnalysisInfo, row = f.GridView1.GetDataRow(k)
            Assert.InRange(a.FluidKick, 4980 + 100 * k, 5002 + 100 * k)
            Assert.Equal({Math.Round((a.FluidKick - 250) / Rate, 4), 0.0}, {a.ReturnTime, a.AcousticVelocityCount})
            Assert.Equal({a.FluidKick, a.ReturnTime}, {CDbl(row("FLUID KICK")), CDbl(row("RETURN TIME (seconds)"))})
        Next
    End Sub

    <Fact>
    Public Sub DetectFluidKicksSKFindsEachEcho()
        Dim dir As String = Nothing
        Using f = MainWindow(dir), t = StartupTests.Answering(DialogResult.OK)
            DetectFluidKicksSK(f, f.ShotData, f.GridView1, f.lcCurrentFolderPath.Text, 0.2, 30.0, 0.33, True, "SKFILTER")
            AssertKicksFound(f, dir)
        End Using
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub DetectFluidKicksAGFindsEachEcho()
        Dim dir As String = Nothing
        Using f = MainWindow(dir), t = StartupTests.Answering(DialogResult.OK)
            DetectFluidKicksAG(f, f.ShotData, f.GridView1, f.lcCurrentFolderPath.Text, 0.5, 30.0, 0.5, True, "AUTOGAINED", 5, 0.05, 0.5)
            AssertKicksFound(f, dir)
        End Using
        Directory.Delete(dir, True)
    End Sub

    ''' <summary>
    ''' With the override on, the second shot's manually entered pressure replaces its gauge pressure.
    ''' </summary>
    <Fact>
    Public Sub AcousticVelocityCountsComeFromTheReturnTimes()
        Dim dir As String = Nothing
        Using f = MainWindow(dir, 2000), t = StartupTests.Answering(DialogResult.OK)
            PerformAVelCalcs(f, f.ShotData, f.GridView1, f.lcCurrentFolderPath.Text, 93.0, 0.01, 0.7, 0, 0, 9.5, 15.0, True)
            For k As Integer = 0 To 2
                Dim a = Shot(dir, k).AnalysisInfo
                Dim Expected As Double = Math.Round(MainCalcAVel(93.0, 15.0, If(k = 1, 2000, 1000 + 5 * k), 0.01, 0.7, 0, 0, a.ReturnTime / 2) / 9.5, 4)
                Assert.Equal({Expected, Expected}, {a.AcousticVelocityCount, CDbl(f.GridView1.GetDataRow(k)("ACOUSTIC VELOCITY COUNT"))})
            Next
        End Using
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub WellNameAndUWIGoToEverySelectedShot()
        Dim dir As String = Nothing
        Using f = MainWindow(dir), t = StartupTests.Answering(DialogResult.OK)
            f.GridView1.GetDataRow(2)("SELECTED") = False
            ChangeWellNamesAndUWI(f, f.ShotData, f.GridView1, f.lcCurrentFolderPath.Text, "100/09-08-007-06W5/00", "NEW WELL")
            For k As Integer = 0 To 2
                Dim Expected() As String = If(k < 2, {"100/09-08-007-06W5/00", "NEW WELL"}, {"100/01-02-003-04W5/00", "TEST WELL 1"})
                Dim w = Shot(dir, k).ShotHeader.Well, row = f.GridView1.GetDataRow(k)
                Assert.Equal(Expected, {w.UWI.Trim, w.Name.Trim})
                Assert.Equal(Expected, {CStr(row("U.W.I.")), CStr(row("WELL NAME"))})
            Next
        End Using
        Directory.Delete(dir, True)
    End Sub

    ''' <summary>
    ''' The pressures lie on a line in time, which the smoothed curve follows; each shot's smoothed
    ''' value becomes its manually entered pressure.
    ''' </summary>
    <Fact>
    Public Sub PressureSmoothingStoresTheSmoothedPressures()
        Dim dir As String = Nothing
        Using f = MainWindow(dir), t = StartupTests.Answering(DialogResult.OK)
            DoPressureSmoothing(f, f.ShotData, f.GridView1, f.lcCurrentFolderPath.Text)
            For k As Integer = 0 To 2
                Assert.Equal(1000 + 5 * k, Shot(dir, k).AnalysisInfo.ManuallyEnteredPressure, 6)
                Assert.Equal(1000 + 5 * k, CDbl(f.GridView1.GetDataRow(k)("MANUALLY ENTERED PRESSURE")), 6)
            Next
        End Using
        Directory.Delete(dir, True)
    End Sub

    ''' <summary>
    ''' A file that fails validation is reported with its own message and left as it is; the others
    ''' are still done.
    ''' </summary>
    <Fact>
    Public Sub InvalidFileIsReportedAndNotRewritten()
        Dim dir As String = Nothing
        Dim Captions As New Collections.Generic.List(Of String)
        Using f = MainWindow(dir), t = StartupTests.Answering(DialogResult.OK, Captions)
            Dim Bad As String = Path.Combine(dir, "1.nrt")
            File.WriteAllBytes(Bad, New Byte(1999) {})
            DetectStarts(f, f.ShotData, f.GridView1, f.lcCurrentFolderPath.Text, "FIXEDLOCATION", 0.0, 1.0)
            Assert.Equal({f.lcCurrentFolderPath.Text & "1.nrt - Problem opening data file!"}, Captions)
            Assert.Equal(New Byte(1999) {}, File.ReadAllBytes(Bad))
            Assert.Equal(488, Shot(dir, 2).AnalysisInfo.DataStart)
        End Using
        Directory.Delete(dir, True)
    End Sub

    ''' <summary>
    ''' The commands' settings outlive a save of others (as the option dialogs make) even when not
    ''' read before it.
    ''' </summary>
    <Fact>
    Public Sub SavingSettingsKeepsThoseNotYetRead()
        With GalviVo.My.Settings
            .Reload()
            .StartDetect_FixedLocation = .StartDetect_FixedLocation
            .Save()
            Assert.NotEqual("", .AVCalc_TemperatureGradientType)
        End With
    End Sub

End Class
