''' <summary>
''' Stand-in for the copy-protection class that checks GalviVo's licence file. The real class cannot be
''' had, so this one reads no key and accepts no copy: Authenticated is always False and no device is
''' authorised. It only tells whether the licence file is there to be read.
''' </summary>
Public Class TestELNOTIX_CopyAuthentication
    Private ReadOnly strFileName As String

    Public Sub New(ByVal FileName As String, ByVal Password As String, ByVal SeedNumber As Integer)
        strFileName = FileName
    End Sub

    Public Function CheckLicenseFile(ByVal Folder As String) As Boolean
        Return File.Exists(Folder & strFileName)
    End Function

    Public Function GetAuthorizedDeviceList(ByVal Folder As String) As String()
        Return New String() {}
    End Function

    Public ReadOnly Property Authenticated As Boolean = False
    Public ReadOnly Property Demonstration As Boolean = False
    Public ReadOnly Property DemoExpirationDate As String = ""
    Public ReadOnly Property LicensedUser As String = ""
    Public ReadOnly Property LicensedCompany As String = ""
    Public ReadOnly Property ComputerNumber As Integer = 0
End Class
