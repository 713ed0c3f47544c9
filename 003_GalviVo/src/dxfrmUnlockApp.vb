Imports DevExpress.XtraEditors

''' <summary>
''' The unlock dialog that modMain.Authorization shows. It returns OK only when the copy-protection
''' class authenticates the licence file; Cancel or closing the window returns Cancel.
''' </summary>
Public Class dxfrmUnlockApp
    Friend Authentic As Boolean = False
    Friend Demo As Boolean = False
    Friend DemoExpires As String = ""
    Friend UserName As String = ""
    Friend LicensedCompany As String = ""

    Private Sub dxfrmUnlockApp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lcComputerID.Text = String.Format("Computer ID:  {0}", My.Settings.ComputerID)
    End Sub

    Private Sub sbtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbtnOK.Click
        If Unlock() Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Hide()
        Else
            XtraMessageBox.Show("The software license could not be authenticated!", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Checks the licence file in the shared licence folder and fills the outputs only when it is
    ''' authenticated.
    ''' </summary>
    Friend Function Unlock() As Boolean
        Dim myLicenseInfo As New TestELNOTIX_CopyAuthentication(txtFileName.Text, txtPassword.Text, CInt(Val(txtSeedNumber.Text)))
        If Not myLicenseInfo.CheckLicenseFile(DoesFolderExist("\Software License Files")) OrElse Not myLicenseInfo.Authenticated Then Return False
        Authentic = True
        Demo = myLicenseInfo.Demonstration
        DemoExpires = CStr(myLicenseInfo.DemoExpirationDate)
        UserName = myLicenseInfo.LicensedUser
        LicensedCompany = myLicenseInfo.LicensedCompany
        Return True
    End Function
End Class
