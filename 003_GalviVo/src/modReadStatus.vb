''' <summary>
''' The read-status command (modPackets.Command_Type.READ_STATUS, no payload) and its answer.
''' The answer's data, little-endian: firmware version (4 bytes: major, minor, build, revision)
''' @0, clock time @4 (4 bytes, as the shot header's Time), total blocks @8 and block size @10
''' (UInt16), last shot block @12 (Int16, -1 = none), shot state @14 (UInt16), schedule block
''' @16 (Int16), schedule state @18 (UInt16), schedule UWI @20 and well name @52 (32 chars each):
''' 84 bytes.
''' </summary>
Module modReadStatus

    Friend Const cstReadStatusDataLength As Integer = 84

    Friend Structure ReadStatusCommand_Type
        Dim Command As modPackets.Command_Type
        ''' <summary>CRC of the sent packet; the answer must repeat it.</summary>
        Dim CRC As UShort
    End Structure

    ''' <summary>A flash-file-system block number.</summary>
    Friend Structure BlockHandle_Type
        Dim Value As Short
    End Structure

    Friend Structure FFSInfo_Type
        Dim TotalBlocks As UShort
        Dim BlockSize As UShort
    End Structure

    Friend Structure ShotStatus_Type
        Dim Last As BlockHandle_Type
        Dim State As modAcousticShot.ShotState_Enum
    End Structure

    Friend Structure ScheduleHeader_Type
        Dim Well As modAcousticShot.Well_Type
    End Structure

    Friend Structure ScheduleStatus_Type
        Dim Handle As BlockHandle_Type
        Dim StateValue As UShort
        Dim Header As ScheduleHeader_Type
    End Structure

    Friend Structure ReadStatusResponse_Type
        Dim SentPacket() As Byte
        Dim ReceivedPacket() As Byte
        Dim FirmwareVersion As Version
        Dim Time As modAcousticShot.DeviceTime_Type
        Dim FFSInfo As FFSInfo_Type
        Dim Shot As ShotStatus_Type
        Dim Schedule As ScheduleStatus_Type
    End Structure

    Friend Sub Init_ReadStatusCommand(ByRef ReadStatusCommand As ReadStatusCommand_Type)
        ReadStatusCommand.Command = modPackets.Command_Type.READ_STATUS
        ReadStatusCommand.CRC = 0
    End Sub

    ''' <summary>
    ''' The command's packet. With boolKeepCRC the packet's CRC is stored in the command's CRC,
    ''' which Parse_ReadStatusCommand then matches against the answer.
    ''' </summary>
    Friend Function ToBytes_ReadStatusCommand(ByRef ReadStatusCommand As ReadStatusCommand_Type, ByVal boolKeepCRC As Boolean) As Byte()
        Dim bytPacket() As Byte = modPackets.MakePacket(ReadStatusCommand.Command, New Byte() {})
        If boolKeepCRC Then ReadStatusCommand.CRC = BitConverter.ToUInt16(bytPacket, bytPacket.Length - 2)
        Return bytPacket
    End Function

    ''' <summary>
    ''' Decodes a status answer read by modPackets.GetPacket. An answer that is short, repeats
    ''' another command's CRC, reports a result other than 0 or holds too little data gives a
    ''' status with firmware 0.0 and last shot block -1 (no shot).
    ''' </summary>
    Friend Function Parse_ReadStatusCommand(ByVal SentPacket() As Byte, ByVal ReceivedPacket() As Byte, ByVal CommandCRC As UShort, _
                                            ByVal BytesRead As UShort, ByVal BytesToRead As UShort) As ReadStatusResponse_Type
        Dim ReadStatus As New ReadStatusResponse_Type
        ReadStatus.SentPacket = SentPacket
        ReadStatus.ReceivedPacket = ReceivedPacket
        ReadStatus.FirmwareVersion = New Version()
        ReadStatus.Shot.Last.Value = -1
        If BytesRead <> BytesToRead Or BytesRead < modPackets.cstResponseDataStart + cstReadStatusDataLength + 2 Then Return ReadStatus
        If BitConverter.ToUInt16(ReceivedPacket, modPackets.cstHeaderLength) <> CommandCRC Or ReceivedPacket(modPackets.cstHeaderLength + 2) <> 0 Then Return ReadStatus

        Dim ushtIndex As UShort = modPackets.cstResponseDataStart
        With ReadStatus
            .FirmwareVersion = New Version(ReceivedPacket(ushtIndex), ReceivedPacket(ushtIndex + 1), ReceivedPacket(ushtIndex + 2), ReceivedPacket(ushtIndex + 3))
            ushtIndex += 4
            .Time.Value = ReadBinaryUInt32(ReceivedPacket, ushtIndex)
            .FFSInfo.TotalBlocks = ReadBinaryUInt16(ReceivedPacket, ushtIndex)
            .FFSInfo.BlockSize = ReadBinaryUInt16(ReceivedPacket, ushtIndex)
            .Shot.Last.Value = ReadBinaryInt16(ReceivedPacket, ushtIndex)
            .Shot.State = ReadBinaryUInt16(ReceivedPacket, ushtIndex)
            .Schedule.Handle.Value = ReadBinaryInt16(ReceivedPacket, ushtIndex)
            .Schedule.StateValue = ReadBinaryUInt16(ReceivedPacket, ushtIndex)
            .Schedule.Header.Well.UWI = ReadBinaryFixedLengthString(ReceivedPacket, ushtIndex, 32).Trim
            .Schedule.Header.Well.Name = ReadBinaryFixedLengthString(ReceivedPacket, ushtIndex, 32).Trim
        End With
        Return ReadStatus
    End Function

End Module
