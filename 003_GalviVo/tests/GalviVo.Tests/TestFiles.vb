''' <summary>
''' Makes NRT shot files for tests. MakeShot builds the content of a synthetic shot, WriteShot
''' saves it through the program's own writer (CreateBinaryFileBytesNRT).
''' </summary>
Friend Module TestFiles

    Friend Const SampleRate As Integer = 488281         '488.281 samples per second
    Friend Const ShotPulseAt As Integer = 250
    Friend Const CollarPeriod As Integer = 27           'about 18 Hz, inside the collar filters' band

    ''' <summary>
    ''' A 30 s shot: a strong shot pulse at ShotPulseAt, weak collar ripples every CollarPeriod
    ''' samples up to the echo, the echo (fluid kick) at EchoAt, then faint noise. Pressure is
    ''' 1000 kPag and temperature 20 °C. Analysis values are zero (the viewers then auto-detect);
    ''' there are no calliper points.
    ''' </summary>
    Friend Function MakeShot(Optional ByVal EchoAt As Integer = 6000, Optional ByVal TotalSamples As Integer = 14650) As ShotFileInfo_type
        Dim s As New ShotFileInfo_type
        Dim rnd As New Random(1)
        ReDim s.DataSamples(TotalSamples - 1)
        For i As Integer = 0 To TotalSamples - 1
            Dim v As Double = rnd.Next(-40, 41)
            If i >= ShotPulseAt Then v += 20000 * Math.Exp(-(i - ShotPulseAt) / 15.0) * Math.Sin((i - ShotPulseAt) * 0.9)
            If i > ShotPulseAt + 60 And i < EchoAt And (i - ShotPulseAt) Mod CollarPeriod = 0 Then v += 600
            If i >= EchoAt Then v += 6000 * Math.Exp(-(i - EchoAt) / 40.0) * Math.Sin((i - EchoAt) * 0.5)
            s.DataSamples(i) = CInt(v)
        Next
        ReDim s.JustShotDataBytes(2 * TotalSamples - 1)
        For i As Integer = 0 To TotalSamples - 1
            BitConverter.GetBytes(CShort(s.DataSamples(i))).CopyTo(s.JustShotDataBytes, 2 * i)
        Next

        With s.ShotHeader
            .DataTypeValue = 1
            .DataHeader.HeaderLength = 256
            .DataHeader.HeaderVersion = 1
            .DataHeader.CompressionMethod = 0
            .DataHeader.FirmwareVersion = 10203
            .DataHeader.HardwareVersion = 2
            .DataHeader.BatteryVoltage = 1250
            .DataHeader.UnitAddress = 4660
            .DataHeader.Notes = "Test shot"
            .DataHeader.DataLength = 252 + s.JustShotDataBytes.Length
            .Time.DateTime = New Date(2024, 5, 1, 12, 0, 0)
            .SampleRate = SampleRate
            .Well.UWI = "100/01-02-003-04W5/00"
            .Well.Name = "TEST WELL 1"
            .ADCPressure = 110000
            .ADCTemperature = 60000
            ' As ParseShotHeaderBytes sets them, so that a read-back header compares equal.
            .TotalSampleSegments = (s.JustShotDataBytes.Length + 255) \ 256
            .boolReadSuccessful = True
        End With

        ' P = -100 + 0.01 * ADCPressure, T = -40 + 0.001 * ADCTemperature
        s.Coefficients.CoefficientHeaderVersion = 1
        s.Coefficients.CalibrationDateValue = s.ShotHeader.Time.Value
        s.Coefficients.a0 = -100
        s.Coefficients.b0 = 0.01
        s.Coefficients.t0 = -40
        s.Coefficients.t1 = 0.001

        With s.DeviceInfo
            .InfoSaveVersion = 1
            .DeviceDescription = "Test gauge" : .DeviceNotes = "" : .TotalDiscreteElements = 17
            .CompanyName = "Test Co" : .AddressLine1 = "1 Main St" : .AddressLine2 = "" : .City = "Calgary"
            .ProvinceState = "AB" : .Country = "Canada" : .PostalZipCode = "T2P 0A1"
            .CompanyPhoneNumbers = "" : .CompanyFaxNumbers = "" : .CompanyEmailAddresses = "" : .CompanyContacts = ""
            .OperatorNames = "" : .OperatorPhoneNumbers = "" : .OperatorFaxNumbers = "" : .OperatorEmailAddresses = ""
            .FieldName = "Field" : .AreaName = "Area"
        End With
        s.CalliperPoints = {}
        Return s
    End Function

    ''' <summary>
    ''' Writes the shot as an NRT file, with its analysis info and calliper points.
    ''' </summary>
    Friend Sub WriteShot(ByVal FilePath As String, ByVal Shot As ShotFileInfo_type)
        File.WriteAllBytes(FilePath, CreateBinaryFileBytesNRT(Shot.DeviceInfo, Shot.Coefficients, Shot.ShotHeader, Shot.JustShotDataBytes, _
                                                              Shot.DataSamples, True, Shot.AnalysisInfo, True, Shot.CalliperPoints))
    End Sub

End Module
