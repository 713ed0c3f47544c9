''' <summary>
''' Checks that NRT shot files survive a write and read unchanged and that damaged ones are refused.
''' A synthetic shot from TestFiles is written through the program's writer, then read back with
''' IsValidFileNRT, which returns the file's body bytes or an empty array plus a message, and
''' ParseFileBytes, and each part is compared. Damaged copies of a good file, each with its CRC
''' repaired where only another fault should show, must be refused with a message that starts with a
''' given text. The file CRC and the calibration formulas are checked against fixed values.
''' </summary>
Public Class ShotFileTests

    Private Function TempFile() As String
        Return Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".nrt")
    End Function

    <Fact>
    Public Sub WrittenFileReadsBackTheSame()
        Dim shot = TestFiles.MakeShot()
        shot.AnalysisInfo.DataStart = 250 : shot.AnalysisInfo.FluidKick = 6000 : shot.AnalysisInfo.ReturnTime = 11.7759
        shot.AnalysisInfo.ManuallyEnteredPressure = 987.5
        shot.CalliperPoints = {300, 570, 1000, 1270}
        Dim f = TempFile()
        TestFiles.WriteShot(f, shot)

        Dim msg As String = ""
        Dim body = IsValidFileNRT(f, msg)
        Dim back As New ShotFileInfo_type
        ParseFileBytes(body, back, True)

        Assert.Equal("", msg)
        Assert.Equal(shot.ShotHeader, back.ShotHeader)
        Assert.Equal(shot.DeviceInfo, back.DeviceInfo)
        Assert.Equal(shot.Coefficients, back.Coefficients)
        Assert.Equal(shot.AnalysisInfo, back.AnalysisInfo)
        Assert.Equal(shot.CalliperPoints, back.CalliperPoints)
        Assert.Equal(shot.DataSamples, back.DataSamples)
        ' From the shot's coefficients: -100 + 0.01 × 110000 = 1000 kPag and -40 + 0.001 × 60000 =
        ' 20 °C.
        Assert.Equal(1000.0, back.Pressure, 6)
        Assert.Equal(20.0, back.Temperature, 6)
        Assert.Equal(New Date(2024, 5, 1, 12, 0, 0), back.ShotHeader.Time.DateTime)
        File.Delete(f)
    End Sub

    <Fact>
    Public Sub CalliperPointsNotSavedAreLeftOutOfTheFile()
        Dim s = TestFiles.MakeShot()
        ' With the save-calliper flag False the points argument is ignored, so passing Nothing or
        ' two points gives the same bytes.
        Assert.Equal(CreateBinaryFileBytesNRT(s.DeviceInfo, s.Coefficients, s.ShotHeader, s.JustShotDataBytes, s.DataSamples, True, s.AnalysisInfo, False, Nothing),
                     CreateBinaryFileBytesNRT(s.DeviceInfo, s.Coefficients, s.ShotHeader, s.JustShotDataBytes, s.DataSamples, True, s.AnalysisInfo, False, {300, 570}))
    End Sub

    Private Sub SetCrc(ByVal FileBytes() As Byte)
        ' The first two bytes of a file hold the CRC of every byte after them; rewriting it after
        ' an edit leaves only the intended fault to be found.
        BitConverter.GetBytes(clsCRC.CalcCRC(FileBytes.Skip(2).ToArray(), FileBytes.Length - 2)).CopyTo(FileBytes, 0)
    End Sub

    <Fact>
    Public Sub DamagedFilesAreRefused()
        Dim s = TestFiles.MakeShot()
        Dim good = CreateBinaryFileBytesNRT(s.DeviceInfo, s.Coefficients, s.ShotHeader, s.JustShotDataBytes, Nothing, False, Nothing, False, Nothing)
        ' One bit flipped with the CRC left stale, so the CRC check is what fails.
        Dim badCrc = good.ToArray() : badCrc(100) = badCrc(100) Xor CByte(1)
        Dim badMagic = good.ToArray() : badMagic(2) = 0 : SetCrc(badMagic)
        ' Ten zero bytes appended and the CRC repaired, so only the size check can fail.
        Dim longer = good.Concat(New Byte(9) {}).ToArray() : SetCrc(longer)

        For Each c In {Tuple.Create(badCrc, "File data failed CRC validation!"), Tuple.Create(badMagic, "Magic number did not match!"),
                       Tuple.Create(longer, "File size did not match contents!"), Tuple.Create(New Byte(99) {}, "The file is too small to be a valid file!")}
            Dim f = TempFile()
            File.WriteAllBytes(f, c.Item1)
            Dim msg As String = ""
            Assert.Empty(IsValidFileNRT(f, msg))
            ' xUnit's StartsWith takes the expected start first and the actual text second.
            Assert.StartsWith(c.Item2, msg)
            File.Delete(f)
        Next
    End Sub

    <Fact>
    Public Sub CrcIsCcittFalse()
        ' 0x29B1 is the published check value of CRC-16/CCITT-FALSE for the ASCII text
        ' "123456789".
        Assert.Equal(&H29B1US, clsCRC.CalcCRC(Text.Encoding.ASCII.GetBytes("123456789"), 9))
    End Sub

    <Fact>
    Public Sub PressureAndTemperatureFollowTheCoefficients()
        Dim c As New CalibrationCoeffients_Type
        c.a0 = 1 : c.a1 = 0.5 : c.b0 = 2 : c.c1 = 0.25 : c.f0 = 0.001
        c.t0 = -10 : c.t2 = 0.5
        ' y = 4: A = 1 + 2 = 3, B = 2, C = 1, F = 0.001; p = 10: 3 + 20 + 100 + 100 = 223
        Assert.Equal(223.0, CalculateGaugePressure(10, 4, c), 9)
        Assert.Equal(-2.0, CalculateGaugeTemperature(4, c), 9)
    End Sub

End Class
