''' <summary>
''' The gauge's calibration coefficients (286 bytes, written by MakeBytes_CalibrationCoefficients)
''' and the pressure and temperature they give.
''' </summary>
Module modCoefficients

    ''' <summary>
    ''' Version (2 bytes), calibration date (4 bytes, seconds since 1970-01-01), then seven sets of
    ''' five Doubles: a, b, c, d, e, f for pressure and t for temperature.
    ''' </summary>
    Structure CalibrationCoeffients_Type
        Dim CoefficientHeaderVersion As UInt16
        Dim CalibrationDateValue As UInt32
        Dim a0, a1, a2, a3, a4 As Double
        Dim b0, b1, b2, b3, b4 As Double
        Dim c0, c1, c2, c3, c4 As Double
        Dim d0, d1, d2, d3, d4 As Double
        Dim e0, e1, e2, e3, e4 As Double
        Dim f0, f1, f2, f3, f4 As Double
        Dim t0, t1, t2, t3, t4 As Double
    End Structure

    Function ParseCoefficients(ByVal CoefficientBytes() As Byte) As CalibrationCoeffients_Type
        Dim r As New CalibrationCoeffients_Type
        Dim i As UInt16 = 0

        r.CoefficientHeaderVersion = ReadBinaryUInt16(CoefficientBytes, i)
        r.CalibrationDateValue = ReadBinaryUInt32(CoefficientBytes, i)
        r.a0 = ReadBinaryDouble(CoefficientBytes, i) : r.a1 = ReadBinaryDouble(CoefficientBytes, i) : r.a2 = ReadBinaryDouble(CoefficientBytes, i) : r.a3 = ReadBinaryDouble(CoefficientBytes, i) : r.a4 = ReadBinaryDouble(CoefficientBytes, i)
        r.b0 = ReadBinaryDouble(CoefficientBytes, i) : r.b1 = ReadBinaryDouble(CoefficientBytes, i) : r.b2 = ReadBinaryDouble(CoefficientBytes, i) : r.b3 = ReadBinaryDouble(CoefficientBytes, i) : r.b4 = ReadBinaryDouble(CoefficientBytes, i)
        r.c0 = ReadBinaryDouble(CoefficientBytes, i) : r.c1 = ReadBinaryDouble(CoefficientBytes, i) : r.c2 = ReadBinaryDouble(CoefficientBytes, i) : r.c3 = ReadBinaryDouble(CoefficientBytes, i) : r.c4 = ReadBinaryDouble(CoefficientBytes, i)
        r.d0 = ReadBinaryDouble(CoefficientBytes, i) : r.d1 = ReadBinaryDouble(CoefficientBytes, i) : r.d2 = ReadBinaryDouble(CoefficientBytes, i) : r.d3 = ReadBinaryDouble(CoefficientBytes, i) : r.d4 = ReadBinaryDouble(CoefficientBytes, i)
        r.e0 = ReadBinaryDouble(CoefficientBytes, i) : r.e1 = ReadBinaryDouble(CoefficientBytes, i) : r.e2 = ReadBinaryDouble(CoefficientBytes, i) : r.e3 = ReadBinaryDouble(CoefficientBytes, i) : r.e4 = ReadBinaryDouble(CoefficientBytes, i)
        r.f0 = ReadBinaryDouble(CoefficientBytes, i) : r.f1 = ReadBinaryDouble(CoefficientBytes, i) : r.f2 = ReadBinaryDouble(CoefficientBytes, i) : r.f3 = ReadBinaryDouble(CoefficientBytes, i) : r.f4 = ReadBinaryDouble(CoefficientBytes, i)
        r.t0 = ReadBinaryDouble(CoefficientBytes, i) : r.t1 = ReadBinaryDouble(CoefficientBytes, i) : r.t2 = ReadBinaryDouble(CoefficientBytes, i) : r.t3 = ReadBinaryDouble(CoefficientBytes, i) : r.t4 = ReadBinaryDouble(CoefficientBytes, i)

        Return r
    End Function

    ''' <summary>
    ''' x0 + x1*v + x2*v^2 + x3*v^3 + x4*v^4
    ''' </summary>
    Private Function Poly(ByVal v As Double, ByVal x0 As Double, ByVal x1 As Double, ByVal x2 As Double, ByVal x3 As Double, ByVal x4 As Double) As Double
        Return x0 + v * (x1 + v * (x2 + v * (x3 + v * x4)))
    End Function

    ''' <summary>
    ''' Gauge pressure in kPag. With p = ADCPressure and y = ADCTemperature (raw readings), each
    ''' coefficient set is a polynomial in y, A(y) = a0 + a1*y + ... + a4*y^4 and likewise B..F,
    ''' and these weigh the powers of p:
    '''   P = A(y) + B(y)*p + C(y)*p^2 + D(y)*p^3 + E(y)*p^4 + F(y)*p^5
    ''' </summary>
    Function CalculateGaugePressure(ByVal ADCPressure As Double, ByVal ADCTemperature As Double, ByVal Coefficients As CalibrationCoeffients_Type) As Double
        Dim y As Double = ADCTemperature
        Dim p As Double = ADCPressure
        With Coefficients
            Return Poly(y, .a0, .a1, .a2, .a3, .a4) + p * (Poly(y, .b0, .b1, .b2, .b3, .b4) + p * (Poly(y, .c0, .c1, .c2, .c3, .c4) + _
                   p * (Poly(y, .d0, .d1, .d2, .d3, .d4) + p * (Poly(y, .e0, .e1, .e2, .e3, .e4) + p * Poly(y, .f0, .f1, .f2, .f3, .f4)))))
        End With
    End Function

    ''' <summary>
    ''' Gauge temperature in degrees Celsius: T = t0 + t1*y + t2*y^2 + t3*y^3 + t4*y^4, with
    ''' y = ADCTemperature (raw reading).
    ''' </summary>
    Function CalculateGaugeTemperature(ByVal ADCTemperature As Double, ByVal Coefficients As CalibrationCoeffients_Type) As Double
        With Coefficients
            Return Poly(ADCTemperature, .t0, .t1, .t2, .t3, .t4)
        End With
    End Function

#Region "Reading the coefficients from the device"
    ''' <summary>
    ''' Finds the device's newest coefficient block (MaxBlockId, -1 when there is none) and
    ''' parses the 286 bytes after its FFS header. Gives all-zero coefficients when that fails.
    ''' </summary>
    Friend Function GetCoefficients(ByVal thisSerialPort As IO.Ports.SerialPort, ByRef MaxBlockId As Short) As CalibrationCoeffients_Type
        Dim strMessage As String = ""
        MaxBlockId = modRead.FindLastBlock(modPackets.FFSDataType_Type.CALIBRATION_COEFFICIENTS, thisSerialPort)
        If MaxBlockId < 0 Then Return New CalibrationCoeffients_Type
        Dim bytCoefficients() As Byte = modRead.ReadBlockBytes(thisSerialPort, MaxBlockId, 4, 286, strMessage)
        If bytCoefficients Is Nothing Then Return New CalibrationCoeffients_Type
        Return ParseCoefficients(bytCoefficients)
    End Function
#End Region

End Module
