' Lets the user choose a previous owner and a new owner, each from a fixed option or a user list,
' and returns the result through public fields. Callers run SetupForm before showing the form,
' then read bContinue, OldOwnerUid and NewOwnerUid once it hides. OK and Cancel hide the form
' rather than close it, so those fields stay readable afterwards. Every handler uses On Error
' Resume Next, so any failing statement is skipped silently.
Namespace QUAVABEX
Public Class frmSetOwnerForSRNew
    ''' <summary>
    ''' True only after OK passes every check; Cancel and SetupForm set it back to False.
    ''' </summary>
    Public bContinue As Boolean

    Public NewOwnerUid As String
    Public OldOwnerUid As String

    Private Sub lstFrom_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles lstFrom.Enter
        ' Moving into a list selects its matching option, so picking a name also selects that
        ' source.
        On Error Resume Next
        optFrom3.Checked = True
    End Sub

    Private Sub lstTo_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles lstTo.Enter
        On Error Resume Next
        optTo2.Checked = True
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        On Error Resume Next
        bContinue = False
        NewOwnerUid = ""
        Me.Hide()

        Return
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

        On Error Resume Next

        bContinue = True
        ' Both IDs are cleared first so values from an earlier OK cannot carry over.
        OldOwnerUid = ""
        NewOwnerUid = ""


        If optFrom0.Checked Then

            OldOwnerUid = AccLogin4.gCurrentUser.UserID

        ElseIf optFrom1.Checked Then

            OldOwnerUid = "{00000000-0000-0000-0000-000000000100}"

        ElseIf optFrom2.Checked Then

            ' This choice leaves the old owner empty and keeps bContinue True.
            OldOwnerUid = ""

        ElseIf optFrom3.Checked Then

            If lstFrom.SelectedItem IsNot Nothing Then

                Dim lbi As AccListBoxItem = DirectCast(lstFrom.SelectedItem, AccListBoxItem)
                OldOwnerUid = lbi.ItemKey
                ' Assigned directly here, while the new-owner check below ANDs with it, so a
                ' failed old-owner check is never undone.
                bContinue = AccGuidHelper.IsValidGuidAndNotNullGuid(OldOwnerUid, "B")

            Else
                bContinue = False
            End If

        Else
            bContinue = False
        End If

        If optTo0.Checked Then

            NewOwnerUid = AccLogin4.gCurrentUser.UserID

        ElseIf optTo1.Checked Then

            NewOwnerUid = "{00000000-0000-0000-0000-000000000100}"

        ElseIf optTo2.Checked Then

            If lstTo.SelectedItem IsNot Nothing Then

                Dim lbi As AccListBoxItem = DirectCast(lstTo.SelectedItem, AccListBoxItem)
                NewOwnerUid = lbi.ItemKey
                ' A GUID that fails validation in either list keeps the form open with the
                ' invalid-selection message.
                bContinue = bContinue AndAlso AccGuidHelper.IsValidGuidAndNotNullGuid(NewOwnerUid, "B")

            Else
                bContinue = False
            End If

        Else
            bContinue = False
        End If

        If bContinue Then
            ' For example, option 0 on both sides gives the current user's ID twice, so the form
            ' stays open and shows the message.
            If NewOwnerUid = OldOwnerUid Then
                bContinue = False
                ' Ampersands are removed from the frame captions so access-key markers do not
                ' appear in the message.
                oaMsgBox(Me, "You must select different values for " & "'" & Me.fraFrom.Text.Replace("&", "") & "'" & Environment.NewLine & "and '" & Me.fraTo.Text.Replace("&", "") & "'.", "")
            Else
                Me.Hide()
            End If
        Else
            oaMsgBox(Me, "You have made an invalid selection.", "")
        End If
    End Sub

    Public Sub SetupForm()
        On Error Resume Next
        bContinue = False
        Me.Icon = My.Resources.ico101
        ' The "from" list gets disabled users only when the current user is an admin; the "to"
        ' list never gets them.
        LoadWithAll(lstFrom, AccLogin4.gCurrentUser.IsAdmin)
        LoadWithAll(lstTo, False)
        optFrom0.Checked = True
        optTo0.Checked = True
    End Sub

    Private Sub LoadWithAll(ByVal lst As ListBox, ByVal bIncludeDisabled As Boolean)
        On Error Resume Next
        lst.Items.Clear()

        Dim bThisUserIsQuavabexUser As Boolean = AccLogin4.gCurrentUser.IsUserType_QUAVABEX

        Dim sApiId As String = ApiCredentials.gApiUid

        For Each tmpCachedUser As AccNetCacheUser In AccNetFunctionCore.gUserCache
            Dim bAllowThisUser As Boolean = True
            ' Enabled users are always listed. Disabled users are listed only when
            ' bIncludeDisabled is set, and then a disabled QUAVABEX user also requires a QUAVABEX
            ' current user.
            If tmpCachedUser.IsDisabled Then
                If bIncludeDisabled Then
                    ' Disabled QUAVABEX users are listed only for a current user who is also a
                    ' QUAVABEX user.
                    If tmpCachedUser.IsQuavabexUser AndAlso Not bThisUserIsQuavabexUser Then
                        bAllowThisUser = False
                    End If
                Else
                    bAllowThisUser = False
                End If
            End If
            If bAllowThisUser Then
                Dim strUserUid As String = tmpCachedUser.UserID
                Select Case strUserUid
                    Case "{00000000-0000-0000-0000-000000000100}", sApiId
                        'No Owner user, API user are skipped, not to show for the Assign New Owner form
                    Case Else
                        lst.Items.Add(New AccListBoxItem(tmpCachedUser.GetFirstLast(True), strUserUid))
                End Select
            End If
        Next

        ' Selecting the first entry gives the list option a default when it is chosen.
        If lst.Items.Count > 0 Then
            lst.SelectedIndex = 0
        End If

        Return
    End Sub
End Class
End Namespace
