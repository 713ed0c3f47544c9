Imports System.IO

Friend Module modShotFile

#Region "Public Functions"
    ''' <summary>
    ''' Returns an empty array when the file fails validation. If the section sizes do not add up,
    ''' ParseFileBytes exits early and CalliperPoints keeps whatever the new structure holds.
    ''' </summary>
    Friend Function GetCalliperSpacings(ByVal strFilePathName As String) As Integer()
        Dim strErrorMessage As String = ""
        Dim OneFileInfo As New ShotFileInfo_type
        Dim SelectedFileNRT() As Byte
        OneFileInfo.FileName = strFilePathName
        SelectedFileNRT = IsValidFileNRT(OneFileInfo.FileName, strErrorMessage)
        If SelectedFileNRT IsNot Nothing Then
            If SelectedFileNRT.Length > 0 And strErrorMessage.Length = 0 Then
                'Call the subroutine to parse the file into the data structure
                ParseFileBytes(SelectedFileNRT, OneFileInfo, True)

                Return OneFileInfo.CalliperPoints
            Else
                Return {}
            End If
        Else
            Return {}
        End If

    End Function
    Friend Sub ParseFileBytes(ByVal FileBytes() As Byte, _
                                          ByRef ShotFile As ShotFileInfo_type, _
                              ByVal boolParseDataSamples As Boolean)

        ' FileBytes comes from IsValidFileNRT with the 2-byte CRC already removed, so offset 0 is
        ' the magic number, 4 is the file size and 8 is this UInt16.
        Dim lngPosition As UInteger = 8  'Starting AFTER the magic number and the file size

        'Parse out the file save version
        ShotFile.FileSaveVersion = ReadBinaryUInt16(FileBytes, lngPosition)

        'Define the variables and local constants
        Const SIZE_FILE_PROPERTIES As UInteger = 10  'MAGIC NUMBER(4) + FILE SIZE(4) + SIZE(2)
        ' Six sectors, each with a 4-byte offset and a 4-byte size. They are read in the order
        ' device, coefficients, header, data, analysis, calliper.
        Const SIZE_SECTOR_PROPERTIES As UInteger = 48   'OFFSET & SIZE of the 6 data sectors (6*8)
        Dim lngShotHeaderOffset As UInteger
        Dim lngDeviceInfoOffset As UInteger
        Dim lngCoefficientsOffset As UInteger
        Dim lngShotDataOffset As UInteger
        Dim lngAnalysisInfoOffset As UInteger
        Dim lngCalliperPointsOffset As UInteger
        Dim lngShotHeaderSize As UInteger
        Dim lngDeviceInfoSize As UInteger
        Dim lngCoefficientsSize As UInteger
        Dim lngShotDataSize As UInteger
        Dim lngAnalysisInfoSize As UInteger
        Dim lngCalliperPointsSize As UInteger

        'Read the offset and size of each data sector
        lngPosition = SIZE_FILE_PROPERTIES
        ' Sector offsets are relative to the CRC-stripped array, not to the file on disk, because
        ' they index FileBytes directly.
        lngDeviceInfoOffset = ReadBinaryUInt32(FileBytes, lngPosition)
        lngDeviceInfoSize = ReadBinaryUInt32(FileBytes, lngPosition)
        lngCoefficientsOffset = ReadBinaryUInt32(FileBytes, lngPosition)
        lngCoefficientsSize = ReadBinaryUInt32(FileBytes, lngPosition)
        lngShotHeaderOffset = ReadBinaryUInt32(FileBytes, lngPosition)
        lngShotHeaderSize = ReadBinaryUInt32(FileBytes, lngPosition)
        lngShotDataOffset = ReadBinaryUInt32(FileBytes, lngPosition)
        lngShotDataSize = ReadBinaryUInt32(FileBytes, lngPosition)
        lngAnalysisInfoOffset = ReadBinaryUInt32(FileBytes, lngPosition)
        lngAnalysisInfoSize = ReadBinaryUInt32(FileBytes, lngPosition)
        lngCalliperPointsOffset = ReadBinaryUInt32(FileBytes, lngPosition)
        lngCalliperPointsSize = ReadBinaryUInt32(FileBytes, lngPosition)

        '===============================================
        'Make sure that everything is consistent
        '===============================================
        If FileBytes.Length <> SIZE_FILE_PROPERTIES + _
                               SIZE_SECTOR_PROPERTIES + _
                               lngDeviceInfoSize + _
                               lngCoefficientsSize + _
                               lngShotHeaderSize + _
                               lngShotDataSize + _
                               lngAnalysisInfoSize + _
                               lngCalliperPointsSize Then Exit Sub
        '===============================================

        '---------------------------------------------
        'Parse out the Shot Device information
        '---------------------------------------------
        If lngDeviceInfoSize > 0 Then
            ' Each section is copied only when its size is non-zero. This keeps (size - 1) from
            ' running below zero on an unsigned value. ReDim to size - 1 gives exactly size bytes.
            ReDim ShotFile.DeviceInfoBytes(lngDeviceInfoSize - 1)
            Array.Copy(FileBytes, lngDeviceInfoOffset, _
                       ShotFile.DeviceInfoBytes, 0, lngDeviceInfoSize)
            'Parse the data structure into the data blocks
            ShotFile.DeviceInfo = ParsePersonalizationInfo(ShotFile.DeviceInfoBytes)
        End If

        '---------------------------------------------
        'Parse out the Shot Coefficients information
        '---------------------------------------------
        If lngCoefficientsSize > 0 Then
            ReDim ShotFile.CoefficientsBytes(lngCoefficientsSize - 1)
            Array.Copy(FileBytes, lngCoefficientsOffset, _
                       ShotFile.CoefficientsBytes, 0, lngCoefficientsSize)
            'Parse the data structure into the data blocks
            ShotFile.Coefficients = ParseCoefficients(ShotFile.CoefficientsBytes)
        End If

        '---------------------------------------------
        'Parse out the Shot Header information
        '---------------------------------------------
        If lngShotHeaderSize > 0 Then
            ReDim ShotFile.ShotHeaderBytes(lngShotHeaderSize - 1)
            Array.Copy(FileBytes, lngShotHeaderOffset, _
                       ShotFile.ShotHeaderBytes, 0, lngShotHeaderSize)
            'Parse the data structure into the data blocks
            ShotFile.ShotHeader = ParseShotHeaderBytes(ShotFile.ShotHeaderBytes)
        End If


        ' The header has to be parsed first, because ParseAcousticShotData takes
        ' ShotFile.ShotHeader to interpret the sample bytes.
        If boolParseDataSamples Then
            '-----------------------------------------------
            'Pull out the acoustic waveform data
            '-----------------------------------------------
            ReDim ShotFile.JustShotDataBytes(lngShotDataSize - 1)
            Array.Copy(FileBytes, lngShotDataOffset, _
                       ShotFile.JustShotDataBytes, 0, lngShotDataSize)
            'Parse the samples
            ShotFile.DataSamples = ParseAcousticShotData(ShotFile.ShotHeader, ShotFile.JustShotDataBytes)
        End If


        '-----------------------------------------------
        'Parse out the Shot Analysis information
        '-----------------------------------------------
        If lngAnalysisInfoSize > 0 Then
            ReDim ShotFile.AnalysisInfoBytes(lngAnalysisInfoSize - 1)
            Array.Copy(FileBytes, lngAnalysisInfoOffset, _
                       ShotFile.AnalysisInfoBytes, 0, lngAnalysisInfoSize)
            'Parse the modifiable data
            ShotFile.AnalysisInfo = ParseAnalysisInfo(ShotFile.AnalysisInfoBytes)
        End If


        '-----------------------------------------------
        'Pull out the Calliper Spacing data
        '-----------------------------------------------
        Dim intNoOfCalliperSpacingPoints As Integer
        If lngCalliperPointsSize > 0 Then
            ReDim ShotFile.CalliperPointsBytes(lngCalliperPointsSize - 1)
            Array.Copy(FileBytes, lngCalliperPointsOffset, _
                       ShotFile.CalliperPointsBytes, 0, lngCalliperPointsSize)
            'Parse the points
            intNoOfCalliperSpacingPoints = lngCalliperPointsSize \ 4
            ' Each calliper point is a 4-byte Int32, and trailing bytes that do not make a whole
            ' point are ignored. For example, a 10-byte section gives 2 points.
            If intNoOfCalliperSpacingPoints >= 1 Then
                'Pull points
                ReDim ShotFile.CalliperPoints(intNoOfCalliperSpacingPoints - 1)
                ' Each ReadBinaryInt32 call advances this position by 4. Because it is a UShort,
                ' the calliper section cannot be read past 65,535 bytes.
                Dim lngBinaryPosition As UShort = 0
                Dim iCntr As Integer
                For iCntr = 0 To intNoOfCalliperSpacingPoints - 1
                    ShotFile.CalliperPoints(iCntr) = ReadBinaryInt32(ShotFile.CalliperPointsBytes, lngBinaryPosition)
                Next iCntr
            End If
        End If

        '-----------------------------------------------
        'Calculate the gauge pressure and temperature
        '-----------------------------------------------
        ShotFile.Pressure = CalculateGaugePressure(ShotFile.ShotHeader.ADCPressure, ShotFile.ShotHeader.ADCTemperature, ShotFile.Coefficients)
        ' Both values are computed even when the header or coefficient section was empty. In that
        ' case the inputs are the defaults left in the structure.
        ShotFile.Temperature = CalculateGaugeTemperature(ShotFile.ShotHeader.ADCTemperature, ShotFile.Coefficients)


    End Sub

    ''' <summary>
    ''' On success this returns the file bytes without the leading 2-byte CRC. On any failure it
    ''' returns an empty array and sets strErrorMessage. The checks run in order: exists, size,
    ''' read, CRC, magic number, stored size.
    ''' </summary>
    Friend Function IsValidFileNRT(ByVal strFilePathNameNRT As String, ByRef strErrorMessage As String) As Byte()
        Dim ReturnBytes As Byte() = {}
        'Check if file exists
        If Not My.Computer.FileSystem.FileExists(strFilePathNameNRT) Then
            strErrorMessage = "File does not exist!"
            Return ReturnBytes
        End If

        'By looking at the header information and structure of the file, determine if it is a valid file
        'Min file size is 1K, Max possible size is about 100K
        If My.Computer.FileSystem.GetFileInfo(strFilePathNameNRT).Length < 1024 Then
            strErrorMessage = "The file is too small to be a valid file!"
            Return ReturnBytes
        End If
        ' Accepted sizes are 1,024 to 102,400 bytes inclusive, so the header reads below always
        ' stay inside the array.
        If My.Computer.FileSystem.GetFileInfo(strFilePathNameNRT).Length > 102400 Then
            strErrorMessage = "The file is too big to be a valid file!"
            Return ReturnBytes
        End If

        'Read the file's data into a byte array
        Try
            ReturnBytes = IO.File.ReadAllBytes(strFilePathNameNRT)
        Catch ex As Exception
            strErrorMessage = "Error occurred while trying to access file!" & vbNewLine & vbNewLine & Err.Description
            ReturnBytes = {}
            Return ReturnBytes
        End Try

        Dim iByteIndex As UShort
        'Check if the first 2 bytes is a valid CRC
        iByteIndex = 0
        ' The fields are little-endian in file order (CRC 2, magic 4, file size 4, section size
        ' 2), and each read advances iByteIndex.
        Dim iCRC As UShort = ReadBinaryUInt16(ReturnBytes, iByteIndex)
        'Now get all the Data after the CRC so that we can calculate the CRC 
        Dim iMagicNumber As Integer
        iMagicNumber = ReadBinaryInt32(ReturnBytes, iByteIndex)
        Dim iFileSize As UInteger
        iFileSize = ReadBinaryUInt32(ReturnBytes, iByteIndex)

        Dim sectionSize As UShort
        sectionSize = ReadBinaryUInt16(ReturnBytes, iByteIndex)

        Dim DataToCRC() As Byte
        DataToCRC = {}
        ' The CRC covers every byte after the CRC field itself. For a 1,024-byte file it runs over
        ' 1,022 bytes.
        ReDim DataToCRC(ReturnBytes.Length - 2 - 1)
        Array.Copy(ReturnBytes, 2, DataToCRC, 0, ReturnBytes.Length - 2)

        'Calculate the CRC 
        If iCRC <> clsCRC.CalcCRC(DataToCRC, DataToCRC.Length) Then
            strErrorMessage = "File data failed CRC validation!" & vbNewLine & vbNewLine & Err.Description
            ReturnBytes = {}
            Return ReturnBytes
        End If
        If iMagicNumber <> cstBinaryFileMagicNumberNRT Then
            strErrorMessage = "Magic number did not match!" & vbNewLine & vbNewLine & Err.Description
            ReturnBytes = {}
            Return ReturnBytes
        End If
        ' The stored size is compared with the full on-disk length, which includes the 2-byte CRC.
        If iFileSize <> My.Computer.FileSystem.GetFileInfo(strFilePathNameNRT).Length Then
            strErrorMessage = "File size did not match contents!" & vbNewLine & vbNewLine & Err.Description
            ReturnBytes = {}
            Return ReturnBytes
        End If

        ' Because the CRC-stripped copy is returned, ParseFileBytes expects its length to equal 58
        ' plus the six section sizes. For a 1,024-byte file the sections must total 964 bytes.
        Return DataToCRC

    End Function

    ''' <summary>
    ''' Runs the same checks as IsValidFileNRT in the same order, but reports only pass or fail and
    ''' does not keep the bytes.
    ''' </summary>
    Friend Function IsDiskFileValidNRT(ByVal strFilePathNameNRT As String, ByRef strErrorMessage As String) As Boolean
        Dim iByteIndex As UShort
        'Check if file exists
        If Not My.Computer.FileSystem.FileExists(strFilePathNameNRT) Then
            strErrorMessage = "File does not exist!"
            Return False
        End If

        'By looking at the header information and structure of the file, determine if it is a valid file
        'Min file size is 1K, Max possible size is about 100K
        If My.Computer.FileSystem.GetFileInfo(strFilePathNameNRT).Length < 1024 Then
            strErrorMessage = "The file is too small to be a valid file!"
            Return False
        End If
        If My.Computer.FileSystem.GetFileInfo(strFilePathNameNRT).Length > 102400 Then
            strErrorMessage = "The file is too big to be a valid file!"
            Return False
        End If

        Dim Data() As Byte
        'Read the file's data into a byte array
        Data = {}
        Try
            Data = IO.File.ReadAllBytes(strFilePathNameNRT)
        Catch ex As Exception
            strErrorMessage = "Error occurred while trying to access file!" & vbNewLine & vbNewLine & Err.Description
            Return False
        End Try

        '        The first 4 fields are in the following order: CRC, magic number, File size, Sector size
        '            CRC (2 bytes)
        '            Magic Number (4 bytes)
        '            File Size (4 bytes)
        '            Sector size (2 bytes)

        'Check if the first 2 bytes is a valid CRC
        iByteIndex = 0
        Dim iCRC As UShort = ReadBinaryUInt16(Data, iByteIndex)
        'Now get all the Data after the CRC so that we can calculate the CRC 
        Dim iMagicNumber As Integer
        iMagicNumber = ReadBinaryInt32(Data, iByteIndex)
        Dim iFileSize As UInteger
        iFileSize = ReadBinaryUInt32(Data, iByteIndex)

        Dim sectionSize As UShort
        sectionSize = ReadBinaryUInt16(Data, iByteIndex)

        Dim DataToCRC() As Byte
        DataToCRC = {}
        ReDim DataToCRC(Data.Length - 2 - 1)
        Array.Copy(Data, 2, DataToCRC, 0, Data.Length - 2)

        'Calculate the CRC 
        If iCRC <> clsCRC.CalcCRC(DataToCRC, DataToCRC.Length) Then
            strErrorMessage = "File data failed CRC validation!" & vbNewLine & vbNewLine & Err.Description
            Return False
        End If
        If iMagicNumber <> cstBinaryFileMagicNumberNRT Then
            strErrorMessage = "Magic number did not match!" & vbNewLine & vbNewLine & Err.Description
            Return False
        End If
        If iFileSize <> My.Computer.FileSystem.GetFileInfo(strFilePathNameNRT).Length Then
            strErrorMessage = "File size did not match contents!" & vbNewLine & vbNewLine & Err.Description
            Return False
        End If

        Return True

    End Function
#End Region


End Module
