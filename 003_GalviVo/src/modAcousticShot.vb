''' <summary>
''' The acoustic shot: its 208-byte header (written by MakeBytes_ShotHeader, read back by
''' ParseShotHeaderBytes) and the decoding of its sample data.
''' </summary>
Module modAcousticShot

    ''' <summary>
    ''' Size of one sample segment in the shot data, as the device stores it.
    ''' </summary>
    Friend Const cstShotSegmentBytes As Integer = 256

    Enum ShotState_Enum
        ShotState_Idle = 0
        ShotState_ReadData = 1
    End Enum

    ''' <summary>
    ''' A device clock time. Value counts seconds since 1970-01-01 00:00:00 on the device clock
    ''' (no time zone).
    ''' </summary>
    Structure DeviceTime_Type
        Dim Value As UInt32

        Property DateTime As Date
            Get
                Return New Date(1970, 1, 1).AddSeconds(Value)
            End Get
            Set(ByVal NewValue As Date)
                Value = CUInt((NewValue - New Date(1970, 1, 1)).TotalSeconds)
            End Set
        End Property
    End Structure

    Structure Well_Type
        Dim UWI As String       '32 characters
        Dim Name As String      '32 characters
    End Structure

    ''' <summary>
    ''' The common header, bytes 4 to 127 of the shot header.
    ''' </summary>
    Structure DataHeader_Type
        Dim HeaderLength As UInt16
        Dim HeaderVersion As Byte
        Dim CompressionMethod As Byte   'see ParseAcousticShotData
        Dim FirmwareVersion As UInt32
        Dim HardwareVersion As UInt16
        Dim BatteryVoltage As UInt16
        Dim UnitAddress As UInt64
        Dim Notes As String             '100 characters
        ' The device block's bytes after DataTypeValue and Flags: 252 header bytes plus the
        ' shot data, so the shot data is DataLength - 252 bytes.
        Dim DataLength As UInt32
    End Structure

    Structure ShotHeader_Type
        Dim DataTypeValue As UInt16
        Dim Flags As UInt16
        Dim DataHeader As DataHeader_Type
        Dim Time As DeviceTime_Type
        Dim SampleRate As Integer       'in 1/1000 samples per second: 488281 is 488.281 Hz
        Dim Well As Well_Type
        Dim ADCPressure As Single
        Dim ADCTemperature As Single

        ' Not stored: set by ParseShotHeaderBytes.
        Dim TotalSampleSegments As Integer  'segments of cstShotSegmentBytes in the shot data
        Dim boolReadSuccessful As Boolean
    End Structure

    ''' <summary>
    ''' Reads the 208 bytes in the order MakeBytes_ShotHeader writes them. Strings lose their pad
    ''' spaces.
    ''' </summary>
    Function ParseShotHeaderBytes(ByVal HeaderBytes() As Byte) As ShotHeader_Type
        Dim Result As New ShotHeader_Type
        Dim iIndex As UInt16 = 0

        Result.DataTypeValue = ReadBinaryUInt16(HeaderBytes, iIndex)
        Result.Flags = ReadBinaryUInt16(HeaderBytes, iIndex)
        Result.DataHeader.HeaderLength = ReadBinaryUInt16(HeaderBytes, iIndex)
        Result.DataHeader.HeaderVersion = HeaderBytes(6)
        Result.DataHeader.CompressionMethod = HeaderBytes(7)
        iIndex = 8
        Result.DataHeader.FirmwareVersion = ReadBinaryUInt32(HeaderBytes, iIndex)
        Result.DataHeader.HardwareVersion = ReadBinaryUInt16(HeaderBytes, iIndex)
        Result.DataHeader.BatteryVoltage = ReadBinaryUInt16(HeaderBytes, iIndex)
        Result.DataHeader.UnitAddress = ReadBinaryUInt64(HeaderBytes, iIndex)
        Result.DataHeader.Notes = ReadBinaryFixedLengthString(HeaderBytes, iIndex, 100).TrimEnd
        Result.DataHeader.DataLength = ReadBinaryUInt32(HeaderBytes, iIndex)
        Result.Time.Value = ReadBinaryUInt32(HeaderBytes, iIndex)
        Result.SampleRate = ReadBinaryInt32(HeaderBytes, iIndex)
        Result.Well.UWI = ReadBinaryFixedLengthString(HeaderBytes, iIndex, 32).TrimEnd
        Result.Well.Name = ReadBinaryFixedLengthString(HeaderBytes, iIndex, 32).TrimEnd
        Result.ADCPressure = ReadBinarySingle(HeaderBytes, iIndex)
        Result.ADCTemperature = ReadBinarySingle(HeaderBytes, iIndex)

        ' A last, shorter segment counts as a whole one.
        Result.TotalSampleSegments = (Math.Max(CLng(Result.DataHeader.DataLength) - 252, 0) + cstShotSegmentBytes - 1) \ cstShotSegmentBytes
        Result.boolReadSuccessful = True
        Return Result
    End Function

    ''' <summary>
    ''' Decodes the shot data (the device's segment data) into samples by the header's
    ''' CompressionMethod:
    '''   0 = none: one little-endian Int16 per sample.
    ''' Returns Nothing when there are no samples or the method is unknown.
    ''' </summary>
    Function ParseAcousticShotData(ByVal ShotHeader As ShotHeader_Type, ByVal ShotDataBytes() As Byte) As Integer()
        If ShotDataBytes Is Nothing OrElse ShotDataBytes.Length < 2 Then Return Nothing
        Dim Samples As New List(Of Integer)

        Select Case ShotHeader.DataHeader.CompressionMethod
            Case 0
                For i As Integer = 0 To ShotDataBytes.Length - 2 Step 2
                    Samples.Add(BitConverter.ToInt16(ShotDataBytes, i))
                Next
            Case Else
                Return Nothing
        End Select

        Return Samples.ToArray
    End Function

#Region "Reading a shot from the device"
    ''' <summary>
    ''' Bytes 0 to 207 of a shot block are its shot header (bytes 0 to 3 being the block's FFS
    ''' header); 208 to 255 are unused; the shot data runs from 256 for DataLength - 252 bytes,
    ''' followed by a 2-byte footer, clsCRC.CalcCRC of everything before it.
    ''' </summary>
    Friend Const cstShotHeaderBytes As Integer = 208

    ''' <summary>
    ''' Reads and parses a block's shot header; boolReadSuccessful stays False when the read fails.
    ''' </summary>
    Friend Function ReadAcousticShotHeader(ByVal BlockID As Short, ByVal thisSerialPort As IO.Ports.SerialPort) As ShotHeader_Type
        Dim strMessage As String = ""
        Dim bytHeader() As Byte = modRead.ReadBlockBytes(thisSerialPort, BlockID, 0, cstShotHeaderBytes, strMessage)
        If bytHeader Is Nothing Then Return New ShotHeader_Type
        Return ParseShotHeaderBytes(bytHeader)
    End Function

    ''' <summary>
    ''' Reads the used part of a shot block: shot header, shot data and footer. Successful is
    ''' True and Message empty on success. With boolCheckFooter the footer CRC must match; with
    ''' boolWaitCursor the form shows the wait cursor while reading.
    ''' </summary>
    Friend Function ReadShotBlockBytes(ByVal f As dxfrmCommunications, ByVal ShotHeader As ShotHeader_Type, _
                                       ByVal thisSerialPort As IO.Ports.SerialPort, ByVal BlockID As Short, _
                                       ByRef Successful As Boolean, ByRef Message As String, _
                                       ByVal boolCheckFooter As Boolean, ByVal boolWaitCursor As Boolean) As Byte()
        Dim lngLength As Long = 4 + CLng(ShotHeader.DataHeader.DataLength) + 2
        Successful = False
        If lngLength > UShort.MaxValue Then
            Message = String.Format("Block {0:###,##0} - the shot header gives a data length past the end of the block!", BlockID)
            Return Nothing
        End If

        If boolWaitCursor And f IsNot Nothing Then f.Cursor = Cursors.WaitCursor
        Dim bytBlock() As Byte = modRead.ReadBlockBytes(thisSerialPort, BlockID, 0, CInt(lngLength), Message)
        If boolWaitCursor And f IsNot Nothing Then f.Cursor = Cursors.Default
        If bytBlock Is Nothing Then Return Nothing

        If boolCheckFooter AndAlso BitConverter.ToUInt16(bytBlock, lngLength - 2) <> clsCRC.CalcCRC(bytBlock, lngLength - 2) Then
            Message = String.Format("Block {0:###,##0} - the shot data failed its CRC check!", BlockID)
            Return bytBlock
        End If
        Successful = True
        Return bytBlock
    End Function
#End Region

End Module
