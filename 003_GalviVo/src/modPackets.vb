Imports System.IO.Ports

''' <summary>
''' Packets to and from the ELNOTIX device. Both directions use one frame, little-endian:
''' sync byte (cstCommandSync from the host, cstResponseSync from the device), command byte,
''' UInt16 payload length, the payload, then clsCRC.CalcCRC of everything before it (UInt16).
''' A response repeats the command byte; its payload starts with the CRC of the command it
''' answers (UInt16) and a result byte (0 = done), followed by the command's data.
''' </summary>
Module modPackets

    Friend Const cstCommandSync As Byte = &HA5
    Friend Const cstResponseSync As Byte = &H5A
    ''' <summary>Sync, command and length before the payload.</summary>
    Friend Const cstHeaderLength As Integer = 4
    ''' <summary>Echoed command CRC and result byte at the start of a response payload.</summary>
    Friend Const cstResponseDataStart As Integer = cstHeaderLength + 3

    Friend Enum Command_Type As Byte
        READ_STATUS = 1
        FFS_READ = 2
        FFS_FIND = 3
    End Enum

    ''' <summary>
    ''' Data type of a flash-file-system block: the UInt16 at byte 0 of every block.
    ''' </summary>
    Friend Enum FFSDataType_Type As UShort
        UNUSED = 0
        ACOUSTIC_SHOT = 1
        CALIBRATION_COEFFICIENTS = 2
    End Enum

    ''' <summary>
    ''' Frames a command: header, payload and CRC.
    ''' </summary>
    Friend Function MakePacket(ByVal Command As Command_Type, ByVal Payload() As Byte) As Byte()
        Dim bytPacket(cstHeaderLength + Payload.Length + 1) As Byte
        bytPacket(0) = cstCommandSync
        bytPacket(1) = Command
        BitConverter.GetBytes(CUShort(Payload.Length)).CopyTo(bytPacket, 2)
        Payload.CopyTo(bytPacket, cstHeaderLength)
        BitConverter.GetBytes(clsCRC.CalcCRC(bytPacket, bytPacket.Length - 2)).CopyTo(bytPacket, bytPacket.Length - 2)
        Return bytPacket
    End Function

    ''' <summary>
    ''' Sends SentPacket and reads the answer, trying up to TA times. Each try waits PBMS ms
    ''' before sending and PAMS ms after the answer; a try ends when TOMS ms pass with no byte
    ''' arriving. Success (Successful = True) needs a whole frame with the response sync, the
    ''' sent command byte and a good CRC. BytesToRead is the frame length its header announces,
    ''' BytesRead what arrived. On failure Message says why and the last bytes read are returned.
    ''' </summary>
    Friend Function GetPacket(ByVal thisSerialPort As SerialPort, ByVal TOMS As UInteger, ByVal TA As UInteger, _
                              ByVal PBMS As UInteger, ByVal PAMS As UInteger, ByRef Successful As Boolean, _
                              ByRef Message As String, ByVal SentPacket() As Byte, _
                              ByRef BytesRead As UShort, ByRef BytesToRead As UShort) As Byte()
        Dim bytPacket() As Byte = {}
        Successful = False
        Message = "The device did not answer."
        For intAttempt As Integer = 1 To CInt(Math.Max(TA, 1UI))
            Try
                thisSerialPort.DiscardInBuffer()
                Threading.Thread.Sleep(CInt(PBMS))
                thisSerialPort.Write(SentPacket, 0, SentPacket.Length)

                BytesRead = 0
                BytesToRead = cstHeaderLength
                ReDim bytPacket(BytesToRead - 1)
                Dim swQuiet As Stopwatch = Stopwatch.StartNew
                Do While BytesRead < BytesToRead And swQuiet.ElapsedMilliseconds < TOMS
                    If thisSerialPort.BytesToRead > 0 Then
                        BytesRead += thisSerialPort.Read(bytPacket, BytesRead, BytesToRead - BytesRead)
                        swQuiet.Restart()
                        If BytesRead = cstHeaderLength And BytesToRead = cstHeaderLength Then
                            BytesToRead = cstHeaderLength + BitConverter.ToUInt16(bytPacket, 2) + 2
                            ReDim Preserve bytPacket(BytesToRead - 1)
                        End If
                    Else
                        Threading.Thread.Sleep(1)
                    End If
                Loop
                Threading.Thread.Sleep(CInt(PAMS))

                If BytesRead < BytesToRead Then
                    Message = If(BytesRead = 0, "The device did not answer.", "The device's answer was cut short.")
                ElseIf bytPacket(0) <> cstResponseSync Or bytPacket(1) <> SentPacket(1) Then
                    Message = "The device's answer does not match the command."
                ElseIf BitConverter.ToUInt16(bytPacket, BytesToRead - 2) <> clsCRC.CalcCRC(bytPacket, BytesToRead - 2) Then
                    Message = "The device's answer failed its CRC check."
                Else
                    Successful = True
                    Message = ""
                    Return bytPacket
                End If
            Catch ex As Exception
                Message = ex.Message
            End Try
        Next
        Return bytPacket
    End Function

    ''' <summary>
    ''' Sends one command and returns the data of its answer (after the echoed CRC and the
    ''' result byte), or Nothing with Message set when the packet fails, answers another
    ''' command or reports a result other than 0.
    ''' </summary>
    Friend Function SendCommand(ByVal thisSerialPort As SerialPort, ByVal Command As Command_Type, ByVal Payload() As Byte, _
                                ByVal TOMS As UInteger, ByVal TA As UInteger, ByVal PBMS As UInteger, ByVal PAMS As UInteger, _
                                ByRef Message As String) As Byte()
        Dim boolSuccessful As Boolean
        Dim ushtBytesRead As UShort
        Dim ushtBytesToRead As UShort
        Dim bytSent() As Byte = MakePacket(Command, Payload)
        Dim bytReceived() As Byte = GetPacket(thisSerialPort, TOMS, TA, PBMS, PAMS, boolSuccessful, Message, bytSent, ushtBytesRead, ushtBytesToRead)
        If Not boolSuccessful Then Return Nothing
        If BitConverter.ToUInt16(bytReceived, cstHeaderLength) <> BitConverter.ToUInt16(bytSent, bytSent.Length - 2) Then
            Message = "The device answered another command."
            Return Nothing
        End If
        If bytReceived(cstHeaderLength + 2) <> 0 Then
            Message = String.Format("The device refused the command (result {0}).", bytReceived(cstHeaderLength + 2))
            Return Nothing
        End If
        Dim bytData(ushtBytesToRead - cstResponseDataStart - 3) As Byte
        Array.Copy(bytReceived, cstResponseDataStart, bytData, 0, bytData.Length)
        Return bytData
    End Function

End Module
