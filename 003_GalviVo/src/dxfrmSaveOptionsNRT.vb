''' <summary>
''' Dialog for editing how NRT files are saved and zipped. The OK handler copies the control values
''' into My.Settings and persists them, while Cancel only sets the result. Both hide the form, so
''' the instance and its DialogResult stay available to the caller. The two folder buttons share one
''' FolderBrowserDialog and store paths ending in a backslash. Change handlers keep hint labels
''' current: one shows a refresh notice when the save path equals strCurrentFolderPath, and the
''' other validates the ZIP file name and ticks a box if that file already exists.
''' </summary>
Public Class dxfrmSaveOptionsNRT
    ''' <summary>
    ''' Compared as an exact, case-sensitive string with lcSaveFolderPath.Text, so a missing
    ''' trailing backslash on either side stops the refresh notice from showing.
    ''' </summary>
    Friend strCurrentFolderPath As String = ""

#Region " Public Functions "


#End Region

#Region " Private Functions "

    Private Sub sbtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbtnOK.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

        My.Settings.SaveLocationNRT = lcSaveFolderPath.Text
        ' CInt rounds to the nearest integer with halves going to even, so 2.5 is stored as 2.
        My.Settings.MaximumSaveAttemptsNRT = CInt(seditTotalSaveAttempts.Value)
        My.Settings.ZipNRTFiles = ceditZIPFiles.Checked
        My.Settings.SaveLocationNRTZipFile = lcZIPFolderPath.Text
        My.Settings.DeleteNRTFilesAfterZipping = ceditDeleteNRTFiles.Checked
        My.Settings.ChangeToDownloadFolder = ceditChangeToDownloadFolder.Checked

        ' Without Save the new values would only last for the current session.
        My.Settings.Save()

        Me.Hide()
    End Sub

    Private Sub sbtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbtnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel

        Me.Hide()
    End Sub

    Private Sub sbtnChangeFolderPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbtnChangeFolderPath.Click
        With FolderBrowserDialog1
            .Description = "Change Folder Path (for saved NRT files)"
            .SelectedPath = lcSaveFolderPath.Text

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim folderPath As String

                folderPath = .SelectedPath

                ' Only a backslash is added, never doubled: picking D:\Out gives D:\Out\, while a
                ' drive root such as C:\ already ends with one and is kept as is.
                If .SelectedPath.EndsWith("\") Then
                    lcSaveFolderPath.Text = folderPath
                Else
                    lcSaveFolderPath.Text = folderPath & "\"
                End If
            End If
        End With
    End Sub

    Private Sub dxfrmSaveOptionsNRT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ceditChangeToDownloadFolder.Checked = My.Settings.ChangeToDownloadFolder
    End Sub

    ''' <summary>
    ''' Wired to both the checkbox and the save path text, so changing either one updates the
    ''' notice.
    ''' </summary>
    Private Sub ceditChangeToDownloadFolder_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ceditChangeToDownloadFolder.CheckedChanged, lcSaveFolderPath.TextChanged
        lcFolderWillBeRefreshed.Visible = False
        If ceditChangeToDownloadFolder.Checked Then
            If lcSaveFolderPath.Text = strCurrentFolderPath Then
                lcFolderWillBeRefreshed.Visible = True
            Else
                lcFolderWillBeRefreshed.Visible = False
            End If

        Else
            lcFolderWillBeRefreshed.Visible = False

        End If
    End Sub

    Private Sub sbtnChangeZIPPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbtnChangeZIPPath.Click
        With FolderBrowserDialog1
            .Description = "Change ZIP File Folder Path"
            .SelectedPath = lcZIPFolderPath.Text

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim folderPath As String

                folderPath = .SelectedPath

                If .SelectedPath.EndsWith("\") Then
                    lcZIPFolderPath.Text = folderPath
                Else
                    lcZIPFolderPath.Text = folderPath & "\"
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Runs when the file name changes and when the ZIP folder text changes, so the exists box
    ''' follows both.
    ''' </summary>
    Private Sub CheckIfZIPFileExists(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles teditFileName.EditValueChanged, lcZIPFolderPath.TextChanged
        If Not teditFileName.EditValue Is Nothing Then
            lcInvalidFileName.Visible = False
            Dim fileName As String
            fileName = CStr(teditFileName.EditValue)

            ' A blank name marks the name invalid, but the existence check below still runs.
            If fileName.Trim.Length = 0 Then
                lcInvalidFileName.Visible = True
            Else
                ' Scans each character and stops at the first reserved one. Chr(34) in the list
                ' below is the double quote.
                For i As UInt16 = 1 To fileName.Length
                    Dim c As Char
                    c = fileName(i - 1)

                    Select Case c
                        Case "\"c, "/"c, ":"c, "*"c, "?"c, "<"c, ">"c, "|"c, Chr(34)
                            lcInvalidFileName.Visible = True
                            Exit For
                    End Select
                Next
            End If

            Dim filePath As String
            filePath = lcZIPFolderPath.Text.Trim

            If filePath.EndsWith("\") = False Then
                filePath &= "\"
            End If

            ' For folder "D:\Out" and name " a.zip " the path becomes "D:\Out\a.zip".
            filePath &= (teditFileName.EditValue.ToString.Trim)

            ' If the folder does not exist the box is cleared without looking for the file.
            If My.Computer.FileSystem.DirectoryExists(lcZIPFolderPath.Text.Trim) = True Then
                If My.Computer.FileSystem.FileExists(filePath) = True Then
                    ceditFileExists.Checked = True
                Else
                    ceditFileExists.Checked = False
                End If
            Else
                ceditFileExists.Checked = False
            End If

        End If
    End Sub

    Private Sub ceditZIPFiles_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ceditZIPFiles.CheckedChanged
        ' The ZIP options panel is usable only while zipping is checked.
        pcZIPFiles.Enabled = ceditZIPFiles.Checked
    End Sub
#End Region

End Class
