' Lets an administrator pick a user from a list fetched from the rights API and edit that user's
' rights in a modal dialog. SetupForm fills the list through myLoadUserList. cmdModify passes the
' selected entry's key and name to ModifyUserRights, which fetches the level defaults (cached in
' mDefaults) and the user's rights, shows frmUserRightsOptApi, and posts an update when the dialog
' reports a save. Each API request carries the shared credentials from ApiCredentials and the
' local time zone id, and failures come back as a negative code plus a message in a ByRef string.
' When the server sets UseOAMobile, the list is hidden and a link is shown instead.
Imports DorvaZa
Namespace QUAVABEX
Public Class frmAdminOptApi
    ''' <summary>
    ''' Holds the message from the last SetupForm call so the caller can read it when the returned
    ''' code is non-zero.
    ''' </summary>
    Property ErrorDescription As String

    ''' <summary>
    ''' Returns 0 on success or the negative code from myLoadUserList; On Error Resume Next keeps a
    ''' failure setting the icon from stopping the list load.
    ''' </summary>
    Function SetupForm() As Integer
        On Error Resume Next
        Me.Icon = My.Resources.ico101

        ErrorDescription = ""

        SetupForm = myLoadUserList(ErrorDescription)

    End Function
    Private Sub cmdDone_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDone.Click
        Me.Hide()
    End Sub
    Private Sub cmdModify_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdModify.Click
        On Error Resume Next
        Dim sError As String
        Dim sUserID As String
        Dim sUserName As String
        Dim IsSaved As Boolean
        Dim lerror As Integer

        ' With nothing selected the handler skips straight to resetting the cursor and focus.
        If lstUsers.SelectedItem Is Nothing Then
            'do nothing
        Else
            sError = ""
            ' The key is the user ID and the description the bare user name, as stored by
            ' myLoadUserList; the display text with the level suffix is not used here.
            With CType(lstUsers.SelectedItem, AccListBoxItem)
                sUserID = .ItemKey
                sUserName = .ItemDescription
            End With

            IsSaved = False

            ' Only a zero result with IsSaved set reloads the list, passing the same ID so the
            ' edited user stays selected.
            lerror = ModifyUserRights(sError, sUserID, sUserName, IsSaved)
            If lerror = 0 Then
                If IsSaved Then
                    'save done within sub
                    myLoadUserList(sError, sUserID)
                End If
            End If
            ' Shows whatever message ModifyUserRights or the reload left behind; a cancelled
            ' dialog leaves it empty, so nothing appears.
            If Not String.IsNullOrWhiteSpace(sError) Then
                oaMsgBox(Me, sError, "")
            End If
        End If
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Me.lstUsers.Focus()
    End Sub
    ''' <summary>
    ''' Level defaults fetched on the first modify and reused for later ones on this form instance;
    ''' a failed fetch leaves it Nothing, so the next click tries again.
    ''' </summary>
    Private mDefaults As DorvaZa.Rights.GetLevelsResult
    ''' <summary>
    ''' Returns Nothing on an HTTP failure (message taken from HttpError) or a permission-denied
    ''' reply, otherwise the full GetLevels result.
    ''' </summary>
    Private Function LoadDefaults(ByRef sError As String) As DorvaZa.Rights.GetLevelsResult

        Dim call_request As New DorvaZa.Rights.GetLevelsRequest
        Dim call_response As DorvaZa.Rights.GetLevelsResult

        With call_request
            .aid = ApiCredentials.gApiAid
            .sid = ApiCredentials.gApiSid
            .tzid = TimeZoneInfo.Local.Id
        End With

        Dim call_client = New OaApiClient.Rights.GetLevels(ApiHttpClient.gApiHttpClient)
        Dim lerror = call_client.DoAction(call_request)
        If lerror <> 0 Then
            sError = call_client.HttpError.Message
            Return Nothing
        End If

        call_response = call_client.ResultObject

        If call_response.PermissionDenied Then
            sError = "Permission denied"
            Return Nothing
        End If
        Return call_response

    End Function
    Private Function LoadRights(ByVal sUserID As String, ByRef sError As String) As DorvaZa.Rights.UserRights

        Dim call_request As New DorvaZa.Rights.GetUserRequest
        Dim call_response As DorvaZa.Rights.GetUserResult

        ' A user ID that fails the GUID check returns Nothing without touching sError, so
        ' ModifyUserRights ends with -102 and the empty message it set at its start.
        If AccGuidHelper.IsValidGuidAndNotNullGuid(sUserID, "B") Then
            'good to go
        Else
            Return Nothing
        End If

        With call_request
            .aid = ApiCredentials.gApiAid
            .sid = ApiCredentials.gApiSid
            .tzid = TimeZoneInfo.Local.Id
            .UserID = sUserID
        End With

        Dim call_client = New OaApiClient.Rights.GetUser(ApiHttpClient.gApiHttpClient)
        Dim lerror = call_client.DoAction(call_request)
        If lerror <> 0 Then
            sError = call_client.HttpError.Message
            Return Nothing
        End If

        call_response = call_client.ResultObject

        If call_response.PermissionDenied Then
            sError = "Permission denied"
            Return Nothing
        End If
        ' A reply with no Rights object is treated as an error so the dialog is never handed
        ' Nothing.
        If call_response.Rights Is Nothing Then
            sError = "Rights is null"
            Return Nothing
        End If

        Return call_response.Rights

    End Function

    ''' <summary>
    ''' Returns 0, -101 (defaults fetch or update call failed), -102 (rights fetch failed or update
    ''' denied) or -103 (exception, with the full exception text in sError). saved is only written
    ''' when the update reply comes back without permission denied.
    ''' </summary>
    Private Function ModifyUserRights(ByRef sError As String, ByVal sUserID As String, ByVal sUserName As String, ByRef saved As Boolean) As Integer
        Dim lerror As Integer
        Dim UserRights As DorvaZa.Rights.UserRights

        Try

            lerror = 0
            sError = ""

            If mDefaults Is Nothing Then
                mDefaults = LoadDefaults(sError)
                If mDefaults Is Nothing Then
                    lerror = -101
                End If
            End If

            UserRights = Nothing

            If lerror = 0 Then
                UserRights = LoadRights(sUserID, sError)
                If UserRights Is Nothing Then
                    lerror = -102
                End If
            End If

            If lerror <> 0 Then 'fall out
            Else
                Using f As New frmUserRightsOptApi
                    With f
                        ' The dialog works on the UserRights object fetched above; SaveForm writes
                        ' its edits back into that same object, which is then sent whole in the
                        ' update request.
                        .SetupForm(UserRights, mDefaults, sUserName)
                        .ShowDialog(Me)
                        ' Cancelling the dialog leaves lerror at 0 and saved False, so the caller
                        ' neither reloads nor shows a message.
                        If .IsSaved Then
                            .SaveForm(UserRights)

                            Dim call_request As New DorvaZa.Rights.UpdateUserRequest
                            Dim call_response As DorvaZa.Rights.UpdateUserResult

                            With call_request
                                .aid = ApiCredentials.gApiAid
                                .sid = ApiCredentials.gApiSid
                                .tzid = TimeZoneInfo.Local.Id
                                .Rights = UserRights
                            End With

                            Dim call_client = New OaApiClient.Rights.UpdateUser(ApiHttpClient.gApiHttpClient)
                            If call_client.DoAction(call_request) <> 0 Then
                                lerror = -101
                                sError = call_client.HttpError.Message
                            Else
                                call_response = call_client.ResultObject

                                If call_response.PermissionDenied Then
                                    lerror = -102
                                    sError = "Permission denied"
                                Else
                                    saved = call_response.IsSaved
                                End If
                            End If

                        End If
                    End With
                    f.Close()
                End Using
            End If

        Catch ex As Exception
            lerror = -103
            sError = ex.ToString
        End Try

        Return lerror

    End Function

    ''' <summary>
    ''' Returns 0, -101 (HTTP failure or exception) or -102 (permission denied). sDefaultUserID
    ''' picks which entry to select after loading; an empty or unmatched ID selects the first entry.
    ''' </summary>
    Private Function myLoadUserList(ByRef sError As String, Optional ByVal sDefaultUserID As String = "") As Integer
        Dim lerror As Integer
        Dim y As Integer
        Dim defaultidx As Integer
        Dim UseOAMobile As Boolean
        Dim OAMobileUrl As String
        Dim Users As List(Of DorvaZa.Rights.UserListItem)

        Try

            lerror = 0
            sError = ""

            UseOAMobile = False
            OAMobileUrl = ""

            Users = Nothing

            Dim call_request As New DorvaZa.Rights.GetUserListRequest
            Dim call_response As DorvaZa.Rights.GetUserListResult

            With call_request
                .aid = ApiCredentials.gApiAid
                .sid = ApiCredentials.gApiSid
                .tzid = TimeZoneInfo.Local.Id
                .GetActiveOnly = True
            End With

            Dim call_client = New OaApiClient.Rights.GetUserList(ApiHttpClient.gApiHttpClient)
            lerror = call_client.DoAction(call_request)
            If lerror <> 0 Then
                lerror = -101
                sError = call_client.HttpError.Message
                GoTo ExitSub
            End If

            call_response = call_client.ResultObject

            If call_response.PermissionDenied Then
                lerror = -102
                sError = "Permission denied"
                GoTo ExitSub
            End If

            ' When the server sets UseOAMobile the user list is ignored; the jump to ExitSub
            ' leaves Users as Nothing.
            If call_response.UseOAMobile Then
                UseOAMobile = True
                OAMobileUrl = call_response.OAMobileUrl
                GoTo ExitSub
            End If

            Users = call_response.Users

ExitSub:
            ' Both blocks below run for every outcome and are skipped on error: the first swaps
            ' the list for the link when UseOAMobile is set, the second fills the list otherwise.
            If lerror <> 0 Then 'fall out
            Else
                If UseOAMobile Then
                    Me.Label2.Text = "This feature is no longer available here." & System.Environment.NewLine & System.Environment.NewLine &
                        "Please login to webportal.example (or use the link below) to set user rights."
                    ' An empty URL from the server keeps whatever text LinkLabel1 already has.
                    If Not String.IsNullOrWhiteSpace(OAMobileUrl) Then
                        Me.LinkLabel1.Text = OAMobileUrl
                    End If
                    Me.lstUsers.Visible = False
                    Me.cmdModify.Visible = False
                    Me.LinkLabel1.Visible = True
                End If
            End If

            If lerror <> 0 Then 'fall out
            Else
                If UseOAMobile Then 'fall out
                Else

                    ' Clearing first keeps a reload from duplicating entries.
                    lstUsers.Items.Clear()

                    ' If Users is Nothing the null-conditional yields Nothing and the test fails,
                    ' so a missing or empty list leaves the box cleared with no selection.
                    If Users?.Count > 0 Then

                        For Each user As DorvaZa.Rights.UserListItem In Users
                            ' Display text is the name plus the level suffix, e.g. a user named
                            ' admin at level 2 shows as "admin (Power)"; the key is the ID and the
                            ' description the plain name.
                            lstUsers.Items.Add(New AccListBoxItem(user.UserName & UserLevel(user.UserLevel), user.UserID, user.UserName))
                        Next

                        'select default record
                        defaultidx = 0
                        ' Example: reloading after editing the third entry matches its ID at y = 2
                        ' and selects it; with no match defaultidx stays 0.
                        For y = 0 To lstUsers.Items.Count - 1
                            If CType(lstUsers.Items(y), AccListBoxItem).ItemKey = sDefaultUserID Then
                                defaultidx = y
                                Exit For
                            End If
                        Next y
                        lstUsers.SelectedIndex = defaultidx

                    End If

                End If
            End If

        Catch ex As Exception
            lerror = -101
            sError = ex.ToString
        End Try

        Return lerror

    End Function
    ''' <summary>
    ''' Maps the numeric level to the suffix shown in the list; level 0 and any value outside 0 to
    ''' 4, such as 7, both give " (Standard)".
    ''' </summary>
    Private Function UserLevel(ByVal iLevel As Integer) As String
        Select Case iLevel
            Case 1
                Return " (Read Only)"
            Case 0
                Return " (Standard)"
            Case 2
                Return " (Power)"
            Case 3
                Return " (All Rights)"
            Case 4
                Return " (Custom)"
        End Select

        Return " (Standard)"
    End Function
    ''' <summary>
    ''' Hands the link text to clsShellExec3 when it is not blank; any exception is swallowed so a
    ''' failed launch leaves the form as it was.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            Dim url As String = LinkLabel1.Text
            If String.IsNullOrWhiteSpace(url) Then
                'do nothing
            Else
                Dim shell As New clsShellExec3
                shell.ShellExecuteOpen2(url, "", "")
            End If
        Catch
        End Try
    End Sub
End Class
End Namespace
