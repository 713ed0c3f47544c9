' Lets the user pick which columns to erase and reports the choice through DialogResult. OK is
' refused until at least one check box is ticked. The CheckedChanged handler ties dependent count
' columns to their triggers. Ticking a trigger column forces its count boxes on and makes them
' read-only. Unticking a trigger only unlocks those boxes once no other trigger still needs them.
' Unlocked boxes stay ticked.
Imports DevExpress.XtraEditors

Public Class dxfrmEraseColumnContents

    ''' <summary>
    ''' The form is hidden rather than closed, so the caller can still read the check box states.
    ''' </summary>
    Private Sub sbtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbtnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
    End Sub

    Private Sub sbtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbtnOK.Click

        'Make sure at least something is selected to erase
        Dim atLeastOneChecked As Boolean = False
        ' Only direct children of the form are scanned, so check boxes inside a container would
        ' not count.
        For Each ctrl As Control In Me.Controls
            ' The match is on the exact full type name, so a subclass of CheckEdit would be
            ' skipped.
            If ctrl.GetType.ToString = "DevExpress.XtraEditors.CheckEdit" Then
                Dim ceditCurrent As DevExpress.XtraEditors.CheckEdit
                ceditCurrent = ctrl
                If ceditCurrent.Checked Then
                    atLeastOneChecked = True
                    Exit For
                End If
            End If
        Next
        If atLeastOneChecked = False Then
            XtraMessageBox.Show("Please select at least one column to empty!", "Erase Column Contents", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
    End Sub

    Private Sub AnyCheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ceditStartOfData.CheckedChanged, ceditFluidKick.CheckedChanged, ceditTenCollarSpacingStart.CheckedChanged, ceditTenCollarSpacingEnd.CheckedChanged, ceditFixedCalliperCount.CheckedChanged, ceditRollingCalliperCount.CheckedChanged, ceditAcousticVelocityCount.CheckedChanged, ceditManuallyEnteredCount.CheckedChanged, ceditManuallyEnteredPressure.CheckedChanged, ceditNotes.CheckedChanged
        Dim ceditCurrent As DevExpress.XtraEditors.CheckEdit
        ceditCurrent = sender

        ' Dispatch is on the caption text, so a renamed caption silently drops out. The two
        ' pressure and notes boxes match no case and change nothing.
        Select Case ceditCurrent.Text

            Case "START OF DATA", "FLUID KICK"
                If ceditCurrent.Checked Then
                    ' Erasing start of data or fluid kick also erases all four count columns, and
                    ' locking them stops the user unticking them.
                    ceditFixedCalliperCount.Checked = True
                    ceditRollingCalliperCount.Checked = True
                    ceditAcousticVelocityCount.Checked = True
                    ceditManuallyEnteredCount.Checked = True
                    ceditFixedCalliperCount.Properties.ReadOnly = True
                    ceditRollingCalliperCount.Properties.ReadOnly = True
                    ceditAcousticVelocityCount.Properties.ReadOnly = True
                    ceditManuallyEnteredCount.Properties.ReadOnly = True
                Else
                    ' For example, with start of data and ten collar start both ticked, unticking
                    ' start of data frees the rolling, acoustic and manual counts. Fixed calliper
                    ' count stays locked because ten collar start still needs it.
                    If Not ceditStartOfData.Checked And Not ceditFluidKick.Checked Then   'If these aren't checked...
                        ceditRollingCalliperCount.Properties.ReadOnly = False
                        ceditAcousticVelocityCount.Properties.ReadOnly = False
                        ceditManuallyEnteredCount.Properties.ReadOnly = False
                        If Not ceditTenCollarSpacingStart.Checked And Not ceditTenCollarSpacingEnd.Checked Then   'If these aren't checked...
                            ceditFixedCalliperCount.Properties.ReadOnly = False  'Make sure these aren't checked before putting bake the ability to be checked.
                        End If
                    End If
                End If

            Case "TEN COLLAR SPACING START", "TEN COLLAR SPACING END"
                If ceditCurrent.Checked Then
                    ceditFixedCalliperCount.Checked = True
                    ceditFixedCalliperCount.Properties.ReadOnly = True
                Else
                    ' Fixed calliper count is shared by all four triggers, so it unlocks only when
                    ' none of them is ticked.
                    If Not ceditTenCollarSpacingStart.Checked And Not ceditTenCollarSpacingEnd.Checked AndAlso (Not ceditStartOfData.Checked And Not ceditFluidKick.Checked) Then    'If these aren't checked...
                        ceditFixedCalliperCount.Properties.ReadOnly = False 'Make sure these aren't checked before putting back the ability to be checked.
                    End If
                End If

        End Select
    End Sub

End Class
