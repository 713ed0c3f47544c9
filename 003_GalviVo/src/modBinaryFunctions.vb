''' <summary>
''' Packs device details, calibration coefficients, a shot header, raw shot data and optional
''' analysis and calliper sections into one byte array with a 16-bit CRC in front, and offers
''' readers that pull typed values back out of a byte buffer. CreateBinaryFileBytesNRT calls the
''' MakeBytes_ builders to get each section. It computes each section's offset from the lengths
''' before it, writes a 48-byte offset table, and then adds the CRC over everything that follows it.
''' Each Read function takes the same UInt16 index ByRef and moves it past the bytes it consumed, so
''' a chain of calls must follow the order the fields were written in. Multi-byte numbers go through
''' BitConverter in the host's byte order.
''' </summary>
Module modBinaryFunctions
    'THIS NAME SPACE IS INTENDED TO BE SHARED WITH ELNOTIX GUI, AUDIO GUI, ET AL
    '   AS SUCH, IT SHOULD ONLY USE CORE .NET NAME SPACES. HAS NO REFERENCES
    '   TO PROJECT SPECIFIC, EXCEPTION TRAPPING, OR EVEN DEBUGGING NAME SPACES
    'DON'T GIVE IT CHANCE TO BE INITIAZLIED IF IT USES SOME OF THOSE OTHER NAME
    '   SPACES. COULD MISS REAL INITAIALIZATION ERRORS


    '---------------------------------------------------------------------------
    'THESE VALUES ARE SHARED WITH MAIN GUI
    '   ONLY ADDED THEM IN CASE NEEDED WITHOUT A REFERENCE TO OTHER MODULES

    'VALUES CONSTANTS FOR SO-OTHER HEADERS
    Friend Const cstBinaryFileMagicNumberNRT As Integer = &H55AA6CF
    ''' <summary>
    ''' The magic number above fills the first 4 bytes after the CRC, and this version fills the 2
    ''' bytes at offset 8 of that block, just after the 4-byte total length.
    ''' </summary>
    Friend Const cstBinaryFileSaveVersionNRT As UInt16 = 1

    '---------------------------------------------------------------------------
    'NRT READ BIT COUNT VS LOCATION CHANGING FUNCTIONS
    Friend Function ReadBinaryByteArray(ByVal Packet() As Byte, ByRef ArrayIndex As UInt16, _
                                        ByVal ByteArrayLength As UInt16) As Byte()
        ' ByteArrayLength - 1 is evaluated as Integer, so a length of 0 gives an empty array,
        ' copies nothing and leaves ArrayIndex unchanged.
        Dim bytTempData(ByteArrayLength - 1) As Byte

        ' Array.Copy throws if ArrayIndex + ByteArrayLength passes the end of Packet, and in that
        ' case the cursor is not advanced.
        Array.Copy(Packet, ArrayIndex, bytTempData, 0, ByteArrayLength)
        ' ArrayIndex is UInt16, so the cursor can reach only the first 65535 bytes of Packet.
        ' Moving it beyond that raises an OverflowException under checked integer arithmetic.
        ArrayIndex += ByteArrayLength
        Return bytTempData
    End Function

    ''' <summary>
    ''' Reads exactly StringLength bytes, one byte per character. It keeps printable ASCII (0x20 to
    ''' 0x7E), line feed, carriage return and backspace, and turns every other byte into a space, so
    ''' the result is always StringLength characters long.
    ''' </summary>
    Friend Function ReadBinaryFixedLengthString(ByVal Packet() As Byte, ByRef ArrayIndex As UInt16, _
                                                ByVal StringLength As UInt16) As String
        Dim strTempData As String = System.Text.Encoding.ASCII.GetString(Packet, ArrayIndex, StringLength)
        Dim bldStringBuilder As New System.Text.StringBuilder(StringLength)
        For i As UInt16 = 0 To StringLength - 1
            ' The test is true only for a byte outside 0x20 to 0x7E that is none of the three kept
            ' control codes. For example, bytes 41 00 0A C3 become "A", a space, a line feed and a
            ' space.
            If (Packet(ArrayIndex + i) <> &HA) And (Packet(ArrayIndex + i) <> &HD) And _
                (Packet(ArrayIndex + i) <> &H8) And ((Packet(ArrayIndex + i) < &H20) Or _
                (Packet(ArrayIndex + i) > &H7E)) Then

                bldStringBuilder.Append(" ")
            Else
                ' Each byte that reaches here is printable ASCII or one of the three kept control
                ' codes, so Chr gives the matching ASCII character.
                bldStringBuilder.Append(Chr(Packet(ArrayIndex + i)))
            End If
        Next
        ' The cursor moves by the full fixed width even when the text inside is space-padded, so
        ' the next read starts at the following field.
        ArrayIndex += StringLength
        strTempData = bldStringBuilder.ToString
        Return strTempData
    End Function

    ''' <summary>
    ''' Reads 4 bytes as an IEEE single in host byte order. BitConverter throws when fewer than 4
    ''' bytes remain from ArrayIndex, and the cursor then stays put.
    ''' </summary>
    Friend Function ReadBinarySingle(ByVal Packet() As Byte, ByRef ArrayIndex As UInt16) As Single
        Dim sngTempData As Single = BitConverter.ToSingle(Packet, ArrayIndex)
        ArrayIndex += 4
        Return sngTempData
    End Function

    ''' <summary>
    ''' Reads 8 bytes as an IEEE double, following the same pattern as the single reader.
    ''' </summary>
    Friend Function ReadBinaryDouble(ByVal Packet() As Byte, ByRef ArrayIndex As UInt16) As Double
        Dim dblTempData As Double = BitConverter.ToDouble(Packet, ArrayIndex)
        ArrayIndex += 8
        Return dblTempData
    End Function

    ''' <summary>
    ''' This reader and the integer readers after it all share one pattern: they convert at
    ''' ArrayIndex and then advance it by the width of their type, which is 2, 4 or 8 bytes.
    ''' </summary>
    Friend Function ReadBinaryInt16(ByVal Packet() As Byte, ByRef ArrayIndex As UInt16) As Int16
        Dim shtTempData As Int16 = BitConverter.ToInt16(Packet, ArrayIndex)
        ArrayIndex += 2
        Return shtTempData
    End Function

    Friend Function ReadBinaryInt32(ByVal Packet() As Byte, ByRef ArrayIndex As UInt16) As Int32
        Dim lngTempData As Int32 = BitConverter.ToInt32(Packet, ArrayIndex)
        ArrayIndex += 4
        Return lngTempData
    End Function

    Friend Function ReadBinaryInt64(ByVal Packet() As Byte, ByRef ArrayIndex As UInt16) As Int64
        Dim shtTempData As Int64 = BitConverter.ToInt64(Packet, ArrayIndex)
        ArrayIndex += 8
        Return shtTempData
    End Function

    ''' <summary>
    ''' The unsigned readers read the same bytes as their signed partners; only the interpretation
    ''' of the top bit differs.
    ''' </summary>
    Friend Function ReadBinaryUInt16(ByVal Packet() As Byte, ByRef ArrayIndex As UInt16) As UInt16
        Dim ushtTempData As UInt16 = BitConverter.ToUInt16(Packet, ArrayIndex)
        ArrayIndex += 2
        Return ushtTempData
    End Function

    Friend Function ReadBinaryUInt32(ByVal Packet() As Byte, ByRef ArrayIndex As UInt16) As UInt32
        Dim ulngTempData As UInt32 = BitConverter.ToUInt32(Packet, ArrayIndex)
        ArrayIndex += 4
        Return ulngTempData
    End Function

    Friend Function ReadBinaryUInt64(ByVal Packet() As Byte, ByRef ArrayIndex As UInt16) As UInt64
        Dim ushtTempData As UInt64 = BitConverter.ToUInt64(Packet, ArrayIndex)
        ArrayIndex += 8
        Return ushtTempData
    End Function
    '---------------------------------------------------------------------------

    '---------------------------------------------------------------------------
    'SAVEA A BINARY NRT FILE
    Friend Function CreateBinaryFileBytesNRT(ByVal DeviceInfo As DevicePersonalization_Type, _
                                            ByVal Coefficients As CalibrationCoeffients_Type, _
                                            ByVal ShotHeader As ShotHeader_Type, _
                                            ByVal JustShotDataBytes() As Byte, _
                                            ByVal SampleValues() As Integer, _
                                            ByVal boolSaveAnalysisInfo As Boolean, _
                                            ByVal AnalysisInfo As AnalysisInfo_Type, _
                                            ByVal boolSaveCalliperPoints As Boolean, _
                                            ByVal CalliperPoints() As Integer) As Byte()

        'VERSION 1 FORMAT - ADDITIONAL CONTENT ADDITIONS
        '   CHECK SUM ADDED (REPLACES 8 BYTE NULL THAT REALLY SERVED NO PURPOSE ANYWAY)
        '   VERSION #.  SHOT FILE VERSION NUMBERS

        Dim bytNRTHeader() As Byte
        ' The final layout is a 2-byte CRC, then a block that starts with the 4-byte magic number,
        ' the 4-byte total length and the 2-byte version. The 48-byte offset table comes next,
        ' then the sections in order: device info, coefficients, shot header, shot data, analysis
        ' info and calliper points. Every offset in the table counts from the byte after the CRC,
        ' not from the start of the returned array.
        Dim uintNRTHeaderLength As UInt32
        Dim bytNRTOffsetTable() As Byte
        Dim uintNRTOffsetTableLength As UInt32
        Dim bytDevicePersonlizationInfo() As Byte
        Dim uintDevicePersonalizationInfoLength As UInt32
        Dim bytCalibrationCoefficients() As Byte
        Dim uintCalibrationCoefficientsLength As UInt32
        Dim bytShotHeader() As Byte
        Dim uintShotHeaderLength As UInt32
        Dim uintJustShotDataLength As UInt32
        Dim uintAnalysisInfoLength As UInt32
        Dim bytAnalysisInfo() As Byte
        Dim bytCalliperPoints() As Byte
        Dim uintCalliperPointsLength As UInt32
        Dim bytTempNRTBinaryData() As Byte = {}
        Dim ushtTempArrayIndex As UInt16
        Dim ushtFileCRC As UInt16
        Dim uintOffsetNRTHeaderStart As UInt32
        Dim uintOffsetDPI As UInt32
        Dim uintOffsetCalibrationCoefficients As UInt32
        Dim uintOffsetShotHeader As UInt32
        Dim uintOffsetJustShotData As UInt32
        Dim uintOffsetAnalysisInfo As UInt32
        Dim uintOffsetCalliperPoints As UInt32

        ushtTempArrayIndex = 0

        'START HERE AFTER THE UINT32 NRT HEADER LENGTH
        uintOffsetNRTHeaderStart = 4 + 2 + 2 + 2

        'SIX OFFSET/LENGTH PAIRS
        uintNRTOffsetTableLength = 8 + 8 + 8 + 8 + 8 + 8

        'START WITH THE DEVICE PERSONALIZATION CHUNK, CALIBRATION COEFFICIENTS CHUNK,
        '   AND SHOT HEADER CHUNK
        uintOffsetDPI = uintOffsetNRTHeaderStart + uintNRTOffsetTableLength
        ' Device info begins at 10 + 48 = 58 within the block after the CRC. Each later offset is
        ' the previous offset plus the previous section's length, so the sections sit back to back
        ' with no gaps.
        bytDevicePersonlizationInfo = MakeBytes_DevicePersonalizationInfo(DeviceInfo)
        uintDevicePersonalizationInfoLength = bytDevicePersonlizationInfo.Length

        uintOffsetCalibrationCoefficients = uintOffsetDPI + uintDevicePersonalizationInfoLength
        bytCalibrationCoefficients = MakeBytes_CalibrationCoefficients(Coefficients)
        uintCalibrationCoefficientsLength = bytCalibrationCoefficients.Length

        uintOffsetShotHeader = uintOffsetCalibrationCoefficients + uintCalibrationCoefficientsLength
        bytShotHeader = MakeBytes_ShotHeader(ShotHeader)
        uintShotHeaderLength = bytShotHeader.Length

        uintOffsetJustShotData = uintOffsetShotHeader + uintShotHeaderLength
        ' Shot data bytes are stored exactly as passed, with no conversion; a Nothing array fails
        ' here on Length.
        uintJustShotDataLength = JustShotDataBytes.Length

        uintOffsetAnalysisInfo = uintOffsetJustShotData + uintJustShotDataLength

        ' When analysis info is not saved, its length stays 0 and its offset equals the calliper
        ' offset. A reader must therefore test the length, not the offset, to tell whether the
        ' section is present.
        uintAnalysisInfoLength = 0
        bytAnalysisInfo = {}
        If boolSaveAnalysisInfo = True Then
            ' AnalysisInfo is serialized only when the flag is True; otherwise its contents are
            ' ignored.
            bytAnalysisInfo = MakeBytes_AnalysisInfo(AnalysisInfo)
            uintAnalysisInfoLength = bytAnalysisInfo.Length
        End If

        uintOffsetCalliperPoints = uintOffsetAnalysisInfo + uintAnalysisInfoLength

        uintCalliperPointsLength = 0
        bytCalliperPoints = {}
        ' Nothing, an empty array and a False save flag all give a zero length, but the offset is
        ' still written and then equals the end of the file. Each point is stored as a 4-byte
        ' Integer, so 3 points take 12 bytes.
        If boolSaveCalliperPoints = True AndAlso CalliperPoints IsNot Nothing AndAlso CalliperPoints.Length > 0 Then
            uintCalliperPointsLength = CalliperPoints.Length * 4
            ReDim bytCalliperPoints(uintCalliperPointsLength - 1)
            For i As Integer = 0 To CalliperPoints.Length - 1
                ' Each point is written in host byte order at i * 4, so point 2 occupies bytes 8
                ' to 11 of this section.
                BitConverter.GetBytes(CalliperPoints(i)).CopyTo(bytCalliperPoints, i * 4)
            Next
        End If

        ' The table holds six pairs of UInt32 values, an offset then a length, in section order.
        ' Pair n starts at n * 8 within the table, and its length sits 4 bytes after its offset.
        ReDim bytNRTOffsetTable(uintNRTOffsetTableLength - 1)
        ushtTempArrayIndex = 0
        BitConverter.GetBytes(uintOffsetDPI).CopyTo(bytNRTOffsetTable, ushtTempArrayIndex)
        BitConverter.GetBytes(uintDevicePersonalizationInfoLength).CopyTo(bytNRTOffsetTable, ushtTempArrayIndex + 4)
        ushtTempArrayIndex += 8
        BitConverter.GetBytes(uintOffsetCalibrationCoefficients).CopyTo(bytNRTOffsetTable, ushtTempArrayIndex)
        BitConverter.GetBytes(uintCalibrationCoefficientsLength).CopyTo(bytNRTOffsetTable, ushtTempArrayIndex + 4)
        ushtTempArrayIndex += 8
        BitConverter.GetBytes(uintOffsetShotHeader).CopyTo(bytNRTOffsetTable, ushtTempArrayIndex)
        BitConverter.GetBytes(uintShotHeaderLength).CopyTo(bytNRTOffsetTable, ushtTempArrayIndex + 4)
        ushtTempArrayIndex += 8
        BitConverter.GetBytes(uintOffsetJustShotData).CopyTo(bytNRTOffsetTable, ushtTempArrayIndex)
        BitConverter.GetBytes(uintJustShotDataLength).CopyTo(bytNRTOffsetTable, ushtTempArrayIndex + 4)
        ushtTempArrayIndex += 8
        BitConverter.GetBytes(uintOffsetAnalysisInfo).CopyTo(bytNRTOffsetTable, ushtTempArrayIndex)
        BitConverter.GetBytes(uintAnalysisInfoLength).CopyTo(bytNRTOffsetTable, ushtTempArrayIndex + 4)
        ushtTempArrayIndex += 8
        BitConverter.GetBytes(uintOffsetCalliperPoints).CopyTo(bytNRTOffsetTable, ushtTempArrayIndex)
        BitConverter.GetBytes(uintCalliperPointsLength).CopyTo(bytNRTOffsetTable, ushtTempArrayIndex + 4)

        ' This is the total length of the returned array, CRC included. For example, take 2430
        ' bytes of device info, 286 of coefficients, 208 of shot header, 1000 of shot data, no
        ' analysis info and 3 calliper points. The total is 2 + 10 + 48 + 2430 + 286 + 208 + 1000
        ' + 0 + 12 = 3996, and the calliper offset 3982 plus 12 reaches the end of the 3994-byte
        ' block.
        uintNRTHeaderLength = 2 + uintOffsetNRTHeaderStart + uintNRTOffsetTableLength + _
                                uintDevicePersonalizationInfoLength + uintCalibrationCoefficientsLength + _
                                uintShotHeaderLength + uintJustShotDataLength + _
                                uintAnalysisInfoLength + uintCalliperPointsLength

        ' The block leaves out the 2 CRC bytes, because the CRC is computed over this block and
        ' placed in front of it afterwards.
        ReDim bytNRTHeader(uintNRTHeaderLength - 2 - 1)
        ushtTempArrayIndex = 0
        ' The magic number goes at 0, the total length at 4 and the version at 8, so the offset
        ' table can follow at 10.
        BitConverter.GetBytes(cstBinaryFileMagicNumberNRT).CopyTo(bytNRTHeader, ushtTempArrayIndex)
        BitConverter.GetBytes(uintNRTHeaderLength).CopyTo(bytNRTHeader, ushtTempArrayIndex + 4)
        BitConverter.GetBytes(cstBinaryFileSaveVersionNRT).CopyTo(bytNRTHeader, ushtTempArrayIndex + 4 + 4)

        ' Each section is copied to exactly the offset recorded for it in the table, so the table
        ' and the data agree.
        Array.Copy(bytNRTOffsetTable, 0, bytNRTHeader, uintOffsetNRTHeaderStart, uintNRTOffsetTableLength)
        Array.Copy(bytDevicePersonlizationInfo, 0, bytNRTHeader, uintOffsetDPI, uintDevicePersonalizationInfoLength)
        Array.Copy(bytCalibrationCoefficients, 0, bytNRTHeader, uintOffsetCalibrationCoefficients, uintCalibrationCoefficientsLength)
        Array.Copy(bytShotHeader, 0, bytNRTHeader, uintOffsetShotHeader, uintShotHeaderLength)
        Array.Copy(JustShotDataBytes, 0, bytNRTHeader, uintOffsetJustShotData, uintJustShotDataLength)
        If boolSaveAnalysisInfo = True Then
            Array.Copy(bytAnalysisInfo, 0, bytNRTHeader, uintOffsetAnalysisInfo, uintAnalysisInfoLength)
        End If

        ' When the flag is True but no points were given, this copies 0 bytes at the very end of
        ' the block, which Array.Copy accepts.
        If boolSaveCalliperPoints = True Then
            Array.Copy(bytCalliperPoints, 0, bytNRTHeader, uintOffsetCalliperPoints, uintCalliperPointsLength)
        End If

        ' The CRC covers every byte after itself, including the stored length and the offset
        ' table, so no byte of the block may change after this call.
        ushtFileCRC = clsCRC.CalcCRC(bytNRTHeader, bytNRTHeader.Length)

        ReDim bytTempNRTBinaryData(uintNRTHeaderLength - 1)
        ' The CRC takes bytes 0 and 1 and the block follows from 2, giving exactly
        ' uintNRTHeaderLength bytes.
        BitConverter.GetBytes(ushtFileCRC).CopyTo(bytTempNRTBinaryData, 0)
        Array.Copy(bytNRTHeader, 0, bytTempNRTBinaryData, 2, bytNRTHeader.Length)

        Return bytTempNRTBinaryData
    End Function

    '---------------------------------------------------------------------------
    Friend Function MakeBytes_DevicePersonalizationInfo(ByVal DeviceInfo As DevicePersonalization_Type) As Byte()
        ' Builds a fixed-layout section: the version at 0, a 116-byte description at 2, the date
        ' value at 118, 128 bytes of notes at 122 and the element count at 250. From 254 come
        ' 128-byte labelled blocks, each a 28-byte space-padded label followed by a 100-byte
        ' space-padded UTF-8 value.
        Dim ushtByteLength As UInt32
        Dim bytDPIArray() As Byte
        Dim ushtArrayIndex As UInt16

        '2 BYTES INFO SAVE VERION
        '116 BYTES FOR UNIT DESCRIPTION
        '4 BYTES FOR DATE PURCHASED/LEASED VALUE
        '128 BYTES FOR DEVICE NOTES
        '4 BYTES FOR TOTAL # OF DISCRETE ELEMENTS
        '128 PER DISCRETE ELEMENT
        ushtByteLength = 2US + 116US + 4US + 128US + 4US + 128US * DeviceInfo.TotalDiscreteElements
        ' Seventeen labelled blocks are written below, so the array holds them only when
        ' TotalDiscreteElements is at least 17. At 17 the size is 254 + 17 * 128 = 2430.
        ReDim bytDPIArray(ushtByteLength - 1)
        'COPY THE FIXED-LENGTH NON-STRING INFO
        ushtArrayIndex = 0
        BitConverter.GetBytes(DeviceInfo.InfoSaveVersion).CopyTo(bytDPIArray, ushtArrayIndex)

        'EACH FIELD HAS 28 BYTES FOR FIELD NAME 5 LENGTH, AND 100 BYTES FOR THE
        '   ACTUAL FIELD DATA (STRING) W/ UTF8 ENCODING CAN VARY IF THEN
        '   ONLY CONCERN HERE DELIMTER
        System.Text.Encoding.UTF8.GetBytes(DeviceInfo.DeviceDescription.PadRight(116, " "c)).CopyTo(bytDPIArray, ushtArrayIndex + 2)
        ' The description before this fills 116 bytes from offset 2, so the date value lands at 2
        ' + 116 = 118. The notes then take 128 bytes from 122, and the element count lands at 250.
        BitConverter.GetBytes(DeviceInfo.PurchaseLeaseDateValue).CopyTo(bytDPIArray, ushtArrayIndex + 2 + 116)
        System.Text.Encoding.UTF8.GetBytes(DeviceInfo.DeviceNotes.PadRight(128, " "c)).CopyTo(bytDPIArray, ushtArrayIndex + 2 + 116 + 4)
        BitConverter.GetBytes(DeviceInfo.TotalDiscreteElements).CopyTo(bytDPIArray, ushtArrayIndex + 2 + 116 + 4 + 128)

        'NOW COPY THE DISCRETE ELEMENTS EACH 128 LONG
        ushtArrayIndex = 2 + 116 + 4 + 128 + 4
        'COPY THE COMPANY NAME
        System.Text.Encoding.UTF8.GetBytes("COMPANY NAME".PadRight(28, " "c)).CopyTo(bytDPIArray, ushtArrayIndex)
        ' PadRight only lengthens a string. A value fills its 100-byte slot exactly only if it
        ' encodes to at most 100 UTF-8 bytes, and non-ASCII characters take more than one byte
        ' each. Any excess runs into the start of the next block, which that block's write then
        ' overwrites. A Nothing field throws at PadRight.
        System.Text.Encoding.UTF8.GetBytes(DeviceInfo.CompanyName.PadRight(100, " "c)).CopyTo(bytDPIArray, ushtArrayIndex + 28)

        'COPY THE ADDRESS LINE #1
        ushtArrayIndex += 128
        System.Text.Encoding.UTF8.GetBytes("ADDRESS LINE 1".PadRight(28, " "c)).CopyTo(bytDPIArray, ushtArrayIndex)
        System.Text.Encoding.UTF8.GetBytes(DeviceInfo.AddressLine1.PadRight(100, " "c)).CopyTo(bytDPIArray, ushtArrayIndex + 28)

        'COPY THE ADDRESS LINE #2
        ushtArrayIndex += 128
        System.Text.Encoding.UTF8.GetBytes("ADDRESS LINE 2".PadRight(28, " "c)).CopyTo(bytDPIArray, ushtArrayIndex)
        System.Text.Encoding.UTF8.GetBytes(DeviceInfo.AddressLine2.PadRight(100, " "c)).CopyTo(bytDPIArray, ushtArrayIndex + 28)

        'COPY THE CITY
        ushtArrayIndex += 128
        System.Text.Encoding.UTF8.GetBytes("CITY".PadRight(28, " "c)).CopyTo(bytDPIArray, ushtArrayIndex)
        System.Text.Encoding.UTF8.GetBytes(DeviceInfo.City.PadRight(100, " "c)).CopyTo(bytDPIArray, ushtArrayIndex + 28)

        'COPY THE PROVINCE/STATE
        ushtArrayIndex += 128
        System.Text.Encoding.UTF8.GetBytes("PROVINCE/STATE".PadRight(28, " "c)).CopyTo(bytDPIArray, ushtArrayIndex)
        System.Text.Encoding.UTF8.GetBytes(DeviceInfo.ProvinceState.PadRight(100, " "c)).CopyTo(bytDPIArray, ushtArrayIndex + 28)

        'COPY THE COUNTRY
        ushtArrayIndex += 128
        System.Text.Encoding.UTF8.GetBytes("COUNTRY".PadRight(28, " "c)).CopyTo(bytDPIArray, ushtArrayIndex)
        System.Text.Encoding.UTF8.GetBytes(DeviceInfo.Country.PadRight(100, " "c)).CopyTo(bytDPIArray, ushtArrayIndex + 28)

        'COPY THE POSTAL/ZIP CODE
        ushtArrayIndex += 128
        System.Text.Encoding.UTF8.GetBytes("POSTAL/ZIP CODE".PadRight(28, " "c)).CopyTo(bytDPIArray, ushtArrayIndex)
        System.Text.Encoding.UTF8.GetBytes(DeviceInfo.PostalZipCode.PadRight(100, " "c)).CopyTo(bytDPIArray, ushtArrayIndex + 28)

        'COPY COMPANY TELEPHONE/FAX/E-MAIL ADDRESS(ES)
        ushtArrayIndex += 128
        ' This label and the other longer ones still fit in 28 characters; "OPERATOR TELEPHONE
        ' NUMBER(S)" uses all 28.
        System.Text.Encoding.UTF8.GetBytes("COMPANY TELEPHONE NUMBER(S)".PadRight(28, " "c)).CopyTo(bytDPIArray, ushtArrayIndex)
        System.Text.Encoding.UTF8.GetBytes(DeviceInfo.CompanyPhoneNumbers.PadRight(100, " "c)).CopyTo(bytDPIArray, ushtArrayIndex + 28)

        ushtArrayIndex += 128
        System.Text.Encoding.UTF8.GetBytes("COMPANY FAX NUMBER(S)".PadRight(28, " "c)).CopyTo(bytDPIArray, ushtArrayIndex)
        System.Text.Encoding.UTF8.GetBytes(DeviceInfo.CompanyFaxNumbers.PadRight(100, " "c)).CopyTo(bytDPIArray, ushtArrayIndex + 28)

        ushtArrayIndex += 128
        System.Text.Encoding.UTF8.GetBytes("COMPANY E-MAIL ADDRESS(ES)".PadRight(28, " "c)).CopyTo(bytDPIArray, ushtArrayIndex)
        System.Text.Encoding.UTF8.GetBytes(DeviceInfo.CompanyEmailAddresses.PadRight(100, " "c)).CopyTo(bytDPIArray, ushtArrayIndex + 28)

        'COPY COMPANY CONTACT(S)
        ushtArrayIndex += 128
        System.Text.Encoding.UTF8.GetBytes("COMPANY CONTACT(S)".PadRight(28, " "c)).CopyTo(bytDPIArray, ushtArrayIndex)
        System.Text.Encoding.UTF8.GetBytes(DeviceInfo.CompanyContacts.PadRight(100, " "c)).CopyTo(bytDPIArray, ushtArrayIndex + 28)

        'COPY OPERATOR NAME(S)/TELEPHONE/FAX/E-MAIL ADDRESS(ES)
        ushtArrayIndex += 128
        System.Text.Encoding.UTF8.GetBytes("OPERATOR NAME(S)".PadRight(28, " "c)).CopyTo(bytDPIArray, ushtArrayIndex)
        System.Text.Encoding.UTF8.GetBytes(DeviceInfo.OperatorNames.PadRight(100, " "c)).CopyTo(bytDPIArray, ushtArrayIndex + 28)

        ushtArrayIndex += 128
        System.Text.Encoding.UTF8.GetBytes("OPERATOR TELEPHONE NUMBER(S)".PadRight(28, " "c)).CopyTo(bytDPIArray, ushtArrayIndex)
        System.Text.Encoding.UTF8.GetBytes(DeviceInfo.OperatorPhoneNumbers.PadRight(100, " "c)).CopyTo(bytDPIArray, ushtArrayIndex + 28)

        ushtArrayIndex += 128
        System.Text.Encoding.UTF8.GetBytes("OPERATOR FAX NUMBER(S)".PadRight(28, " "c)).CopyTo(bytDPIArray, ushtArrayIndex)
        System.Text.Encoding.UTF8.GetBytes(DeviceInfo.OperatorFaxNumbers.PadRight(100, " "c)).CopyTo(bytDPIArray, ushtArrayIndex + 28)

        ushtArrayIndex += 128
        System.Text.Encoding.UTF8.GetBytes("OPERATOR E-MAIL ADDRESS(ES)".PadRight(28, " "c)).CopyTo(bytDPIArray, ushtArrayIndex)
        System.Text.Encoding.UTF8.GetBytes(DeviceInfo.OperatorEmailAddresses.PadRight(100, " "c)).CopyTo(bytDPIArray, ushtArrayIndex + 28)

        'COPY FIELD NAME/AREA
        ushtArrayIndex += 128
        System.Text.Encoding.UTF8.GetBytes("FIELD NAME".PadRight(28, " "c)).CopyTo(bytDPIArray, ushtArrayIndex)
        System.Text.Encoding.UTF8.GetBytes(DeviceInfo.FieldName.PadRight(100, " "c)).CopyTo(bytDPIArray, ushtArrayIndex + 28)

        ushtArrayIndex += 128
        System.Text.Encoding.UTF8.GetBytes("AREA NAME".PadRight(28, " "c)).CopyTo(bytDPIArray, ushtArrayIndex)
        ' Area name is the last of the 17 blocks. It starts at 254 + 16 * 128 = 2302 and ends at
        ' 2430.
        System.Text.Encoding.UTF8.GetBytes(DeviceInfo.AreaName.PadRight(100, " "c)).CopyTo(bytDPIArray, ushtArrayIndex + 28)

        Return bytDPIArray
    End Function

    ''' <summary>
    ''' Builds a 286-byte section: the 2-byte version at 0, the 4-byte date value at 2, then seven
    ''' groups of five values 8 bytes apart. The groups run in the order a, b, c, d, e, f, t, each
    ''' with subscripts 0 to 4.
    ''' </summary>
    Friend Function MakeBytes_CalibrationCoefficients(ByVal Coefficients As CalibrationCoeffients_Type) As Byte()
        Dim ushtByteLength As UInt32
        Dim bytCalCoefArray() As Byte
        Dim ushtArrayIndex As UInt16

        '2 BYTES COEFFICIENTS VERSION
        '4 BYTES CALIBRATION DATE
        '280 (7 * 5 * 8BYTES) BYTES FOR THE SEVEN POLYNOMIALS
        ushtByteLength = 2 + 4 + 40 * 7
        ReDim bytCalCoefArray(ushtByteLength - 1)

        'COPY THE FIXED-LENGTH NON-STRING INFO
        ushtArrayIndex = 0
        BitConverter.GetBytes(Coefficients.CoefficientHeaderVersion).CopyTo(bytCalCoefArray, ushtArrayIndex)
        BitConverter.GetBytes(Coefficients.CalibrationDateValue).CopyTo(bytCalCoefArray, ushtArrayIndex + 2)
        BitConverter.GetBytes(Coefficients.a0).CopyTo(bytCalCoefArray, ushtArrayIndex + 2 + 4)
        BitConverter.GetBytes(Coefficients.a1).CopyTo(bytCalCoefArray, ushtArrayIndex + 2 + 4 + 8)
        BitConverter.GetBytes(Coefficients.a2).CopyTo(bytCalCoefArray, ushtArrayIndex + 2 + 4 + 8 + 8)
        BitConverter.GetBytes(Coefficients.a3).CopyTo(bytCalCoefArray, ushtArrayIndex + 2 + 4 + 8 + 8 + 8)
        BitConverter.GetBytes(Coefficients.a4).CopyTo(bytCalCoefArray, ushtArrayIndex + 2 + 4 + 8 + 8 + 8 + 8)

        ' After the a group the cursor stands at 2 + 4 + 40 = 46. Each later group begins 40 bytes
        ' further on: b at 46, c at 86, d at 126, e at 166, f at 206 and t at 246, ending at 286.
        ushtArrayIndex += (2 + 4 + 8 + 8 + 8 + 8 + 8)

        BitConverter.GetBytes(Coefficients.b0).CopyTo(bytCalCoefArray, ushtArrayIndex)
        BitConverter.GetBytes(Coefficients.b1).CopyTo(bytCalCoefArray, ushtArrayIndex + 8)
        BitConverter.GetBytes(Coefficients.b2).CopyTo(bytCalCoefArray, ushtArrayIndex + 8 + 8)
        BitConverter.GetBytes(Coefficients.b3).CopyTo(bytCalCoefArray, ushtArrayIndex + 8 + 8 + 8)
        BitConverter.GetBytes(Coefficients.b4).CopyTo(bytCalCoefArray, ushtArrayIndex + 8 + 8 + 8 + 8)

        ushtArrayIndex += (8 + 8 + 8 + 8 + 8)

        BitConverter.GetBytes(Coefficients.c0).CopyTo(bytCalCoefArray, ushtArrayIndex)
        BitConverter.GetBytes(Coefficients.c1).CopyTo(bytCalCoefArray, ushtArrayIndex + 8)
        BitConverter.GetBytes(Coefficients.c2).CopyTo(bytCalCoefArray, ushtArrayIndex + 8 + 8)
        BitConverter.GetBytes(Coefficients.c3).CopyTo(bytCalCoefArray, ushtArrayIndex + 8 + 8 + 8)
        BitConverter.GetBytes(Coefficients.c4).CopyTo(bytCalCoefArray, ushtArrayIndex + 8 + 8 + 8 + 8)

        ushtArrayIndex += (8 + 8 + 8 + 8 + 8)

        BitConverter.GetBytes(Coefficients.d0).CopyTo(bytCalCoefArray, ushtArrayIndex)
        BitConverter.GetBytes(Coefficients.d1).CopyTo(bytCalCoefArray, ushtArrayIndex + 8)
        BitConverter.GetBytes(Coefficients.d2).CopyTo(bytCalCoefArray, ushtArrayIndex + 8 + 8)
        BitConverter.GetBytes(Coefficients.d3).CopyTo(bytCalCoefArray, ushtArrayIndex + 8 + 8 + 8)
        BitConverter.GetBytes(Coefficients.d4).CopyTo(bytCalCoefArray, ushtArrayIndex + 8 + 8 + 8 + 8)

        ushtArrayIndex += (8 + 8 + 8 + 8 + 8)

        BitConverter.GetBytes(Coefficients.e0).CopyTo(bytCalCoefArray, ushtArrayIndex)
        BitConverter.GetBytes(Coefficients.e1).CopyTo(bytCalCoefArray, ushtArrayIndex + 8)
        BitConverter.GetBytes(Coefficients.e2).CopyTo(bytCalCoefArray, ushtArrayIndex + 8 + 8)
        BitConverter.GetBytes(Coefficients.e3).CopyTo(bytCalCoefArray, ushtArrayIndex + 8 + 8 + 8)
        BitConverter.GetBytes(Coefficients.e4).CopyTo(bytCalCoefArray, ushtArrayIndex + 8 + 8 + 8 + 8)

        ushtArrayIndex += (8 + 8 + 8 + 8 + 8)

        BitConverter.GetBytes(Coefficients.f0).CopyTo(bytCalCoefArray, ushtArrayIndex)
        BitConverter.GetBytes(Coefficients.f1).CopyTo(bytCalCoefArray, ushtArrayIndex + 8)
        BitConverter.GetBytes(Coefficients.f2).CopyTo(bytCalCoefArray, ushtArrayIndex + 8 + 8)
        BitConverter.GetBytes(Coefficients.f3).CopyTo(bytCalCoefArray, ushtArrayIndex + 8 + 8 + 8)
        BitConverter.GetBytes(Coefficients.f4).CopyTo(bytCalCoefArray, ushtArrayIndex + 8 + 8 + 8 + 8)

        ushtArrayIndex += (8 + 8 + 8 + 8 + 8)

        BitConverter.GetBytes(Coefficients.t0).CopyTo(bytCalCoefArray, ushtArrayIndex)
        BitConverter.GetBytes(Coefficients.t1).CopyTo(bytCalCoefArray, ushtArrayIndex + 8)
        BitConverter.GetBytes(Coefficients.t2).CopyTo(bytCalCoefArray, ushtArrayIndex + 8 + 8)
        BitConverter.GetBytes(Coefficients.t3).CopyTo(bytCalCoefArray, ushtArrayIndex + 8 + 8 + 8)
        BitConverter.GetBytes(Coefficients.t4).CopyTo(bytCalCoefArray, ushtArrayIndex + 8 + 8 + 8 + 8)

        Return bytCalCoefArray
    End Function

    ''' <summary>
    ''' Builds a 208-byte section with fixed offsets. The data type is at 0 and the flags at 2,
    ''' followed by a 124-byte common header from 4 to 127. Then come the time at 128, the sample
    ''' rate at 132, the 32-byte UWI at 136, the 32-byte well name at 168, pressure at 200 and
    ''' temperature at 204.
    ''' </summary>
    Friend Function MakeBytes_ShotHeader(ByVal ShotHeader As ShotHeader_Type) As Byte()
        Dim ushtByteLength As UInt32
        Dim bytShotHeaderArray() As Byte

        '2 BYTES DATA TYPE
        '2 BYTES FLAGS
        '124 BYTES COMMON HEADER
        '4 BYTES TIME
        '4 BYTES SAMPLE RATE
        '64 BYTES WELL NUMBER SECTION
        '4 BYTES SNGADCPRESSURE
        '4 BYTES SNGADCTEMPERATURE
        ushtByteLength = 2 + 2 + 124 + 4 + 4 + 64 + 4 + 4
        ReDim bytShotHeaderArray(ushtByteLength - 1)

        BitConverter.GetBytes(ShotHeader.DataTypeValue).CopyTo(bytShotHeaderArray, 0)
        BitConverter.GetBytes(ShotHeader.Flags).CopyTo(bytShotHeaderArray, 2)
        ' Inside the common header, the length is at 4 and the version and compression method are
        ' single bytes at 6 and 7. The firmware version follows at 8, hardware at 12, battery
        ' voltage at 14, unit address at 16, 100 bytes of notes at 24 and the data length at 124.
        BitConverter.GetBytes(ShotHeader.DataHeader.HeaderLength).CopyTo(bytShotHeaderArray, 4)
        bytShotHeaderArray(6) = ShotHeader.DataHeader.HeaderVersion
        bytShotHeaderArray(7) = ShotHeader.DataHeader.CompressionMethod
        BitConverter.GetBytes(ShotHeader.DataHeader.FirmwareVersion).CopyTo(bytShotHeaderArray, 8)
        BitConverter.GetBytes(ShotHeader.DataHeader.HardwareVersion).CopyTo(bytShotHeaderArray, 12)
        BitConverter.GetBytes(ShotHeader.DataHeader.BatteryVoltage).CopyTo(bytShotHeaderArray, 14)
        BitConverter.GetBytes(ShotHeader.DataHeader.UnitAddress).CopyTo(bytShotHeaderArray, 16)
        System.Text.Encoding.UTF8.GetBytes(ShotHeader.DataHeader.Notes.PadRight(100, " "c)).CopyTo(bytShotHeaderArray, 24)
        BitConverter.GetBytes(ShotHeader.DataHeader.DataLength).CopyTo(bytShotHeaderArray, 24 + 100)
        ' The offset expressions below add up to 128, 132, 136, 168, 200 and 204. For example, 120
        ' + 44 + 4 = 168 puts the name right after the 32-byte UWI that starts at 136.
        BitConverter.GetBytes(ShotHeader.Time.Value).CopyTo(bytShotHeaderArray, 120 + 8)
        BitConverter.GetBytes(ShotHeader.SampleRate).CopyTo(bytShotHeaderArray, 120 + 8 + 4)
        ' The UWI and name are padded to 32 characters. As with the other text fields, a longer
        ' value or one with multibyte UTF-8 characters runs past its 32-byte slot into the next
        ' field.
        System.Text.Encoding.UTF8.GetBytes(ShotHeader.Well.UWI.PadRight(32, " "c)).CopyTo(bytShotHeaderArray, 120 + 12 + 4)
        System.Text.Encoding.UTF8.GetBytes(ShotHeader.Well.Name.PadRight(32, " "c)).CopyTo(bytShotHeaderArray, 120 + 44 + 4)
        BitConverter.GetBytes(ShotHeader.ADCPressure).CopyTo(bytShotHeaderArray, 120 + 76 + 4)
        BitConverter.GetBytes(ShotHeader.ADCTemperature).CopyTo(bytShotHeaderArray, 120 + 80 + 4)

        Return bytShotHeaderArray
    End Function


End Module
