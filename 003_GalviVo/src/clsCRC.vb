''' <summary>
''' CRC-16/CCITT-FALSE: polynomial &H1021, initial value &HFFFF, bits taken most significant
''' first, no final XOR. "123456789" gives &H29B1. The NRT writer and reader both use it over
''' every file byte after the 2-byte CRC itself.
''' </summary>
Friend Class clsCRC
    Friend Shared Function CalcCRC(ByVal Data() As Byte, ByVal Length As Integer) As UInt16
        Dim crc As Integer = &HFFFF
        For i As Integer = 0 To Length - 1
            crc = crc Xor (CInt(Data(i)) << 8)
            For b As Integer = 1 To 8
                If (crc And &H8000) <> 0 Then crc = (crc << 1) Xor &H1021 Else crc <<= 1
                crc = crc And &HFFFF
            Next
        Next
        Return CUShort(crc)
    End Function
End Class
