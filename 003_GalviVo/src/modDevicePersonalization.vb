''' <summary>
''' The device's personalization (owner) information, written by
''' MakeBytes_DevicePersonalizationInfo and read back by ParsePersonalizationInfo.
''' </summary>
Module modDevicePersonalization

    ''' <summary>
    ''' Version (2 bytes), description (116), purchase/lease date (4, seconds since 1970-01-01),
    ''' notes (128), element count (4), then each element as a 28-byte label and a 100-byte value
    ''' in the order of the fields below.
    ''' </summary>
    Structure DevicePersonalization_Type
        Dim InfoSaveVersion As UInt16
        Dim DeviceDescription As String
        Dim PurchaseLeaseDateValue As UInt32
        Dim DeviceNotes As String
        Dim TotalDiscreteElements As UInt32     'at least 17
        Dim CompanyName As String
        Dim AddressLine1 As String
        Dim AddressLine2 As String
        Dim City As String
        Dim ProvinceState As String
        Dim Country As String
        Dim PostalZipCode As String
        Dim CompanyPhoneNumbers As String
        Dim CompanyFaxNumbers As String
        Dim CompanyEmailAddresses As String
        Dim CompanyContacts As String
        Dim OperatorNames As String
        Dim OperatorPhoneNumbers As String
        Dim OperatorFaxNumbers As String
        Dim OperatorEmailAddresses As String
        Dim FieldName As String
        Dim AreaName As String
    End Structure

    Function ParsePersonalizationInfo(ByVal InfoBytes() As Byte) As DevicePersonalization_Type
        Dim r As New DevicePersonalization_Type
        Dim i As UInt16 = 0

        r.InfoSaveVersion = ReadBinaryUInt16(InfoBytes, i)
        r.DeviceDescription = ReadBinaryFixedLengthString(InfoBytes, i, 116).TrimEnd
        r.PurchaseLeaseDateValue = ReadBinaryUInt32(InfoBytes, i)
        r.DeviceNotes = ReadBinaryFixedLengthString(InfoBytes, i, 128).TrimEnd
        r.TotalDiscreteElements = ReadBinaryUInt32(InfoBytes, i)

        r.CompanyName = ReadElement(InfoBytes, i)
        r.AddressLine1 = ReadElement(InfoBytes, i)
        r.AddressLine2 = ReadElement(InfoBytes, i)
        r.City = ReadElement(InfoBytes, i)
        r.ProvinceState = ReadElement(InfoBytes, i)
        r.Country = ReadElement(InfoBytes, i)
        r.PostalZipCode = ReadElement(InfoBytes, i)
        r.CompanyPhoneNumbers = ReadElement(InfoBytes, i)
        r.CompanyFaxNumbers = ReadElement(InfoBytes, i)
        r.CompanyEmailAddresses = ReadElement(InfoBytes, i)
        r.CompanyContacts = ReadElement(InfoBytes, i)
        r.OperatorNames = ReadElement(InfoBytes, i)
        r.OperatorPhoneNumbers = ReadElement(InfoBytes, i)
        r.OperatorFaxNumbers = ReadElement(InfoBytes, i)
        r.OperatorEmailAddresses = ReadElement(InfoBytes, i)
        r.FieldName = ReadElement(InfoBytes, i)
        r.AreaName = ReadElement(InfoBytes, i)

        Return r
    End Function

    ''' <summary>
    ''' Skips an element's 28-byte label and returns its 100-byte value.
    ''' </summary>
    Private Function ReadElement(ByVal InfoBytes() As Byte, ByRef i As UInt16) As String
        i += 28
        Return ReadBinaryFixedLengthString(InfoBytes, i, 100).TrimEnd
    End Function

End Module
