''' <summary>
''' Holds a recorded shot file in memory and converts its analysis block between a structure and a
''' fixed 64-byte record. ShotFileInfo_type keeps each section twice: as raw bytes and as a parsed
''' structure or array. MakeBytes_AnalysisInfo writes the analysis fields at fixed offsets.
''' ParseAnalysisInfo reads them back in the same order and widths, so the two routines must change
''' together.
''' </summary>
Module modAnalysisInfo

    Structure ShotFileInfo_type
        Dim FileName As String
        Dim Created As DateTime
        Dim LastModified As DateTime
        Dim LastAccessed As DateTime
        Dim FileLength As Integer
        Dim FileSaveVersion As UInt16
        Dim Pressure As Double
        Dim Temperature As Double

        ' device info
        Dim DeviceInfoBytes() As Byte
        Dim DeviceInfo As DevicePersonalization_Type

        ' calibration coeffcients
        Dim CoefficientsBytes() As Byte
        Dim Coefficients As CalibrationCoeffients_Type
        ' shot header info, follow by the data.
        Dim ShotHeaderBytes() As Byte
        Dim ShotHeader As ShotHeader_Type
        Dim JustShotDataBytes() As Byte
        Dim DataSamples() As Integer

        ' 64 bytes of analysis info (optional)
        Dim AnalysisInfoBytes() As Byte
        Dim AnalysisInfo As AnalysisInfo_Type

        ' calliper points
        Dim CalliperPointsBytes() As Byte
        Dim CalliperPoints() As Integer

    End Structure

    ''' <summary>
    ''' Four 4-byte Integers and six 8-byte Doubles fill exactly 64 bytes, so adding a field needs a
    ''' larger record or the removal of another field.
    ''' </summary>
    Structure AnalysisInfo_Type
        Dim DataStart As Integer
        Dim FluidKick As Integer
        Dim ReturnTime As Double
        Dim StartTenCollarSpacing As Integer
        Dim EndTenCollarSpacing As Integer

        Dim FixedCalliperCount As Double
        Dim RollingCalliperCount As Double
        Dim AcousticVelocityCount As Double
        Dim ManuallyEnteredCount As Double
        Dim ManuallyEnteredPressure As Double

    End Structure

    Function MakeBytes_AnalysisInfo(ByVal AnalysisInfo As AnalysisInfo_Type) As Byte()
        Dim Result() As Byte
        Dim MinMaxByte As UInt32 = 64
        ' Visual Basic array bounds are inclusive, so ReDim to 63 gives 64 elements; any byte not
        ' written would stay zero, but the current fields cover all of them.
        ReDim Result(MinMaxByte - 1)

        ' put the nice and easy ones at the front
        BitConverter.GetBytes(AnalysisInfo.DataStart).CopyTo(Result, 0)
        BitConverter.GetBytes(AnalysisInfo.FluidKick).CopyTo(Result, 4)
        ' ReturnTime is a Double, so it takes bytes 8 to 15 and the next Integer starts at 16;
        ' each offset is the previous offset plus the width of the previous field.
        BitConverter.GetBytes(AnalysisInfo.ReturnTime).CopyTo(Result, 8)
        BitConverter.GetBytes(AnalysisInfo.StartTenCollarSpacing).CopyTo(Result, 16)
        BitConverter.GetBytes(AnalysisInfo.EndTenCollarSpacing).CopyTo(Result, 20)
        BitConverter.GetBytes(AnalysisInfo.FixedCalliperCount).CopyTo(Result, 24)
        BitConverter.GetBytes(AnalysisInfo.RollingCalliperCount).CopyTo(Result, 32)

        
        BitConverter.GetBytes(AnalysisInfo.AcousticVelocityCount).CopyTo(Result, 40)
        BitConverter.GetBytes(AnalysisInfo.ManuallyEnteredCount).CopyTo(Result, 48)
        ' The last Double occupies bytes 56 to 63 and ends exactly at the record's length.
        BitConverter.GetBytes(AnalysisInfo.ManuallyEnteredPressure).CopyTo(Result, 56)


        Return Result
    End Function

    Function ParseAnalysisInfo(ByVal AnalysisInfoBytes() As Byte) As AnalysisInfo_Type
        Dim Result As New AnalysisInfo_Type
        ' The same index is passed to every read in turn, starting at 0, where
        ' MakeBytes_AnalysisInfo puts DataStart.
        Dim iIndex As UInt16 = 0

        Result.DataStart = ReadBinaryInt32(AnalysisInfoBytes, iIndex)
        Result.FluidKick = ReadBinaryInt32(AnalysisInfoBytes, iIndex)
        Result.ReturnTime = ReadBinaryDouble(AnalysisInfoBytes, iIndex)
        Result.StartTenCollarSpacing = ReadBinaryInt32(AnalysisInfoBytes, iIndex)
        Result.EndTenCollarSpacing = ReadBinaryInt32(AnalysisInfoBytes, iIndex)
        Result.FixedCalliperCount = ReadBinaryDouble(AnalysisInfoBytes, iIndex)
        Result.RollingCalliperCount = ReadBinaryDouble(AnalysisInfoBytes, iIndex)
        Result.AcousticVelocityCount = ReadBinaryDouble(AnalysisInfoBytes, iIndex)
        Result.ManuallyEnteredCount = ReadBinaryDouble(AnalysisInfoBytes, iIndex)
        Result.ManuallyEnteredPressure = ReadBinaryDouble(AnalysisInfoBytes, iIndex)

        Return Result
    End Function


End Module
