' Handles licensing at startup. It keeps license files in a folder under common application data,
' offers to move any left in the program folder there, and decides whether this copy is
' authorized. IsApplicationAuthorized reads the license file through the license class. When the
' file is readable but not authenticated, Authorization shows the unlock form, and its results
' flow back into My.Settings through ByRef arguments. Every license object and the unlock form get
' the same file name, password and seed constants, and every license path comes from
' DoesFolderExist, which creates the folder on first use.
Imports DevExpress.XtraEditors
Imports System.IO
Imports C1.C1Zip

Module modMain
#Region "CONSTANTS:"
    '---------------------
    ' Use GalviVo.lf file for unlocking app
    '-----------------------------------------
    Friend Const PPP_FILE_NAME As String = "GalviVo.lf"
    ''' <summary>
    ''' The file name, password and seed go as a set to every license object and to the unlock form,
    ''' so a change here reaches all of them.
    ''' </summary>
    Friend Const PPP_PASSWORD As String = "<LICENSE_FILE_PASSWORD>"
    Friend Const PPP_SEED_NUMBER As Integer = 999789
#End Region

#Region "AUTHORIZATION:"
    ''' <summary>
    ''' Only the top level of the program folder is searched, and the destination is the same shared
    ''' folder that the authorization checks read from.
    ''' </summary>
    Friend Sub MoveSoftwareLicenseFilesIfApplicable()
        '-------------------------------------------------------------------------------------------------
        ' New file location for the license (.lf) files is Common Application Data\Software License Files 
        '-------------------------------------------------------------------------------------------------
        Dim strFolder As String = My.Application.Info.DirectoryPath
        '-----------------------------------------------------------------------
        If Right(strFolder, 1) <> "\" Then strFolder = strFolder & "\"
        Dim strDestinationFolder As String = DoesFolderExist("\Software License Files")

        ' The pattern matches the license file name and any name that continues it, so files
        ' sharing that prefix are counted and moved too.
        Dim intFileCount As UShort = My.Computer.FileSystem.GetFiles(strFolder, FileIO.SearchOption.SearchTopLevelOnly, "GalviVo.lf*").Count

        If intFileCount > 0 Then
            Dim message As String = String.Format("It appears that there is/are {0} software license file(s) in the application folder.", intFileCount) & vbNewLine & vbNewLine
            message &= "Starting with version 1.3.8.0 of the application, software license files are no longer accessed from the application folder." & vbNewLine & vbNewLine
            message &= String.Format("Source folder path:  {0}", strFolder) & vbNewLine & vbNewLine
            message &= String.Format("Destination folder path:  {0}", strDestinationFolder) & vbNewLine & vbNewLine
            message &= "Please Note:  If you attempt to move the file(s) then any existing file(s), of the same name, will be overwritten." & vbNewLine & vbNewLine
            message &= "Also, if the Source and Destination folders are on two different physical hard drives then you may have to get the application re-authorized i.e. your Computer ID might change." & vbNewLine & vbNewLine
            message &= "Would you like to attempt to move the file(s)?" & vbNewLine & vbNewLine

            Dim dlgResult As System.Windows.Forms.DialogResult = XtraMessageBox.Show(message, My.Application.Info.Title & " - Move Software License Files?", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question)
            If dlgResult = System.Windows.Forms.DialogResult.Yes Then
                ' The folder is listed again rather than reusing the count, and each file keeps
                ' its own name in the destination.
                For Each foundFile As String In My.Computer.FileSystem.GetFiles(strFolder, FileIO.SearchOption.SearchTopLevelOnly, "GalviVo.lf*")
                    Dim info As New FileInfo(foundFile)
                    Try
                        My.Computer.FileSystem.MoveFile(foundFile, strDestinationFolder & info.Name, True)
                    Catch ex As Exception
                        ' The first failed move ends the whole loop, so later files stay where
                        ' they were and no message is shown.
                        Return
                    End Try
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same constants and the shared license folder as the authorization check, so both
    ''' read the same file.
    ''' </summary>
    Friend Function GetAuthorizedList() As String()
        Dim myLicenseInfo As TestELNOTIX_CopyAuthentication = New TestELNOTIX_CopyAuthentication(PPP_FILE_NAME, PPP_PASSWORD, PPP_SEED_NUMBER)
        Dim strDestinationFolder As String = DoesFolderExist("\Software License Files")
        Return myLicenseInfo.GetAuthorizedDeviceList(strDestinationFolder)
    End Function

    Friend Function IsApplicationAuthorized() As Boolean
        Dim bAuthorized As Boolean = False
        '-------------------------------------------------------
        Dim myLicenseInfo As TestELNOTIX_CopyAuthentication = New TestELNOTIX_CopyAuthentication(PPP_FILE_NAME, PPP_PASSWORD, PPP_SEED_NUMBER)
        Dim strDestinationFolder As String = DoesFolderExist("\Software License Files")

        ' If the file cannot be checked, the user gets a warning and the result is False, without
        ' being offered the unlock form.
        If Not myLicenseInfo.CheckLicenseFile(strDestinationFolder) Then
            XtraMessageBox.Show("Unable to access software license file!", My.Application.Info.Title, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning, Windows.Forms.MessageBoxDefaultButton.Button1)

            bAuthorized = False
        Else
            If Not myLicenseInfo.Authenticated Then
                ' The computer number is put into settings before the license object is released,
                ' whatever the user later does in the unlock form.
                My.Settings.ComputerID = myLicenseInfo.ComputerNumber
                myLicenseInfo = Nothing
                GC.Collect()

                ' The settings properties are passed ByRef, so VB writes the form's values back
                ' into them after the call. They are saved only when the form was not cancelled.
                If Not Authorization(My.Application.Info.Title, PPP_FILE_NAME, PPP_PASSWORD, PPP_SEED_NUMBER, My.Settings.AuthorizedCopy, My.Settings.DemoCopy, My.Settings.DemoExpirationDate, My.Settings.LicensedUser, My.Settings.LicensedCompany) Then
                    bAuthorized = False
                Else
                    My.Settings.Save()
                    bAuthorized = True
                End If
            Else
                ' An authenticated file needs no dialog. Its values replace the stored settings,
                ' which are saved at once.
                My.Settings.AuthorizedCopy = myLicenseInfo.Authenticated
                My.Settings.DemoCopy = myLicenseInfo.Demonstration
                My.Settings.DemoExpirationDate = myLicenseInfo.DemoExpirationDate
                My.Settings.LicensedUser = myLicenseInfo.LicensedUser
                My.Settings.LicensedCompany = myLicenseInfo.LicensedCompany
                My.Settings.ComputerID = myLicenseInfo.ComputerNumber
                My.Settings.Save()
                myLicenseInfo = Nothing
                GC.Collect()
                bAuthorized = True
            End If
        End If
        '-------------------------------------------------------
        Return bAuthorized
    End Function

    Friend Function Authorization(ByVal AppName As String, ByVal Filename As String, ByVal Password As String, ByVal SeedNumber As Integer, ByRef Authentic As Boolean, _
      ByRef Demo As Boolean, ByRef DemoExpires As String, ByRef UserName As String, ByRef LicensedCompany As String) As Boolean
        '-------------------------------------------------------------
        Dim bValue As Boolean = False
        '-------------------------------------------------------------
        Dim f As dxfrmUnlockApp
        f = New dxfrmUnlockApp
        f.Text = AppName & " - Unlock Application"

        ' The form is filled with the current user and company, plus the license file name,
        ' password and seed as text.
        f.teLicensedUser.Text = UserName
        f.teCompanyName.Text = LicensedCompany
        f.txtFileName.Text = Filename
        f.txtPassword.Text = Password
        f.txtSeedNumber.Text = CStr(SeedNumber)

        Dim dlgResult As System.Windows.Forms.DialogResult = f.ShowDialog()

        ' Any result other than Cancel counts as success, even when the form reports Authentic as
        ' False. The caller receives that flag through the ByRef argument.
        If dlgResult = Windows.Forms.DialogResult.Cancel Then
            bValue = False
        Else
            Authentic = f.Authentic
            Demo = f.Demo
            DemoExpires = f.DemoExpires
            UserName = f.UserName
            LicensedCompany = f.LicensedCompany

            bValue = True
        End If
        '-----------------------
        f.Close()
        f.Dispose()
        '-----------
        GC.Collect()
        '-----------
        Return bValue
    End Function

    ''' <summary>
    ''' Returns the folder under the common application data (created if absent), ending with "\".
    ''' </summary>
    Friend Function DoesFolderExist(ByVal strFolder As String) As String
        ' The argument must start with a backslash because it is appended directly.
        ' CreateDirectory also creates any missing parent folders.
        Dim strPath As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & strFolder
        If Not Directory.Exists(strPath) Then Directory.CreateDirectory(strPath)
        Return strPath & "\"
    End Function
#End Region
End Module
