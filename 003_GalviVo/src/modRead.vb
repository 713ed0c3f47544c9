Imports System.IO.Ports

''' <summary>
''' Reads from the device's flash file system. Every block begins with its FFS header: the data
''' type (UInt16, modPackets.FFSDataType_Type) @0 and flags (UInt16: bit 0 allocated, bit 1
''' recording completed) @2. FFS_READ's payload is block (Int16), offset and length (UInt16);
''' its data is those bytes of the block. FFS_FIND's payload is a data type (UInt16); its data
''' is the highest block (Int16) that is allocated, completed and of that type.
''' </summary>
Module modRead

    ''' <summary>Largest number of bytes asked for in one FFS_READ.</summary>
    Friend Const cstReadChunkLength As Integer = 4096

    Friend Structure FFSHeader_Type
        Dim DataType As modPackets.FFSDataType_Type
        Dim Allocated As Boolean
        Dim Completed As Boolean
    End Structure

    ''' <summary>
    ''' The FFS header of a block. A failed read gives an unallocated block of type UNUSED.
    ''' </summary>
    Friend Function ReadBlockHeader(ByVal BlockID As Short, ByVal thisSerialPort As SerialPort) As FFSHeader_Type
        Dim FFSHeader As New FFSHeader_Type
        Dim strMessage As String = ""
        Dim bytHeader() As Byte = ReadBlockBytes(thisSerialPort, BlockID, 0, 4, strMessage)
        If bytHeader IsNot Nothing Then
            FFSHeader.DataType = BitConverter.ToUInt16(bytHeader, 0)
            FFSHeader.Allocated = (bytHeader(2) And 1) <> 0
            FFSHeader.Completed = (bytHeader(2) And 2) <> 0
        End If
        Return FFSHeader
    End Function

    ''' <summary>
    ''' Reads Length bytes of a block from Offset, in FFS_READ commands of at most
    ''' cstReadChunkLength bytes. Returns Nothing with Message set when any of them fails.
    ''' </summary>
    Friend Function ReadBlockBytes(ByVal thisSerialPort As SerialPort, ByVal BlockID As Short, ByVal Offset As Integer, _
                                   ByVal Length As Integer, ByRef Message As String) As Byte()
        Dim bytBlock(Length - 1) As Byte
        Dim intDone As Integer = 0
        Do While intDone < Length
            Dim intChunk As Integer = Math.Min(cstReadChunkLength, Length - intDone)
            Dim bytPayload(5) As Byte
            BitConverter.GetBytes(BlockID).CopyTo(bytPayload, 0)
            BitConverter.GetBytes(CUShort(Offset + intDone)).CopyTo(bytPayload, 2)
            BitConverter.GetBytes(CUShort(intChunk)).CopyTo(bytPayload, 4)
            Dim bytData() As Byte = modPackets.SendCommand(thisSerialPort, modPackets.Command_Type.FFS_READ, bytPayload, _
                My.Settings.TOMS_FFSRead, My.Settings.TA_FFSRead, My.Settings.PBMS_FFSRead, My.Settings.PAMS_FFSRead, Message)
            If bytData Is Nothing Then Return Nothing
            If bytData.Length <> intChunk Then
                Message = String.Format("Block {0:###,##0}: the device sent {1} bytes instead of {2}.", BlockID, bytData.Length, intChunk)
                Return Nothing
            End If
            bytData.CopyTo(bytBlock, intDone)
            intDone += intChunk
        Loop
        Return bytBlock
    End Function

    ''' <summary>
    ''' The highest allocated, completed block of the given type, or -1 when there is none or
    ''' the device does not answer.
    ''' </summary>
    Friend Function FindLastBlock(ByVal DataType As modPackets.FFSDataType_Type, ByVal thisSerialPort As SerialPort) As Short
        Dim strMessage As String = ""
        Dim bytData() As Byte = modPackets.SendCommand(thisSerialPort, modPackets.Command_Type.FFS_FIND, BitConverter.GetBytes(CUShort(DataType)), _
            My.Settings.TOMS_FFSFind, My.Settings.TA_FFSFind, My.Settings.PBMS_FFSFind, My.Settings.PAMS_FFSFind, strMessage)
        If bytData Is Nothing OrElse bytData.Length < 2 Then Return -1
        Return BitConverter.ToInt16(bytData, 0)
    End Function

End Module
