Imports DorvaZa

Namespace QUAVABEX
''' <summary>
''' Editor of one verified email: the sender name, the address and the user it is assigned to.
''' New, Copy (new with a source ID) and Edit all go through SetupForm.
''' </summary>
Public Class frmEMVerifiedEmailEditApi

    ''' <summary>
    ''' Every failing path of SetupForm and mySave sets ErrorDescription. Callers read it after any
    ''' non-zero return.
    ''' </summary>
    Property ErrorDescription As String
    Property Saved As Boolean
    ''' <summary>
    ''' This value comes from the save result and not from the ID passed to SetupForm, so a new item
    ''' or copy reports the ID returned by the service.
    ''' </summary>
    Property SavedVerifiedEmailID As String

    ''' <summary>
    ''' This flag is sent as IsNewVerifiedEmail on both the load request and the save request. It
    ''' also decides whether GetItem checks the ID at all.
    ''' </summary>
    Private mbIsNewItem As Boolean
    ''' <summary>
    ''' mItem stays Nothing until GetItem succeeds. LoadUsers and mySave read it without checking,
    ''' so they rely on SetupForm having returned 0.
    ''' </summary>
    Private mItem As EVerifiedEmail.EditGetResult

    ''' <summary>
    ''' Returns 0 when the item is loaded; any other value means failure, with the reason in
    ''' ErrorDescription.
    ''' </summary>
    Public Function SetupForm(bIsNewItem As Boolean, sVerifiedEmailID As String) As Integer
        ' iReturn starts at the Integer default of 0, so success simply means no step assigned a
        ' failure code.
        Dim iReturn As Integer
        Try
            Icon = My.Resources.ico101
            ' The outputs are cleared on every setup, so a reused instance never reports the
            ' result of an earlier run.
            Saved = False
            SavedVerifiedEmailID = ""
            ErrorDescription = ""
            mItem = Nothing
            mbIsNewItem = bIsNewItem

            iReturn = GetItem(sVerifiedEmailID)
            If iReturn = 0 Then
                With mItem
                    ' A maximum of 0 or less leaves the designed MaxLength alone. For example,
                    ' EmailNameMax 0 keeps the text box's current limit.
                    If .EmailNameMax > 0 Then txtEmailName.MaxLength = .EmailNameMax
                    If .EmailAddressMax > 0 Then txtEmailAddress.MaxLength = .EmailAddressMax
                    txtEmailName.Text = .EmailName
                    txtEmailAddress.Text = .EmailAddress
                End With
                ' LoadUsers runs only after mItem is filled, because it reads mItem.AssignedToUid
                ' and mItem.Users.
                LoadUsers()
            End If

        Catch ex As Exception
            ' Any exception becomes -135, with the full exception text in ErrorDescription, so
            ' SetupForm itself does not throw to its caller.
            iReturn = -135
            ErrorDescription = "Unable to setup the form: " & ex.ToString
        End Try
        Return iReturn
    End Function

    Private Function GetItem(sVerifiedEmailID As String) As Integer
        Dim iReturn As Integer

        ' An edit needs an ID that passes the helper's check with format "B". A new item or copy
        ' skips the check, whatever ID it passes.
        If mbIsNewItem = False AndAlso AccGuidHelper.IsValidGuidAndNotNullGuid(sVerifiedEmailID, "B") = False Then
            iReturn = -812
            ErrorDescription = "Invalid VerifiedEmailID"
        End If

        ' This is reached only when the ID check passed, so a rejected ID never reaches the
        ' service.
        If iReturn = 0 Then
            Dim oRequest As New EVerifiedEmail.EditGetRequest
            oRequest.aid = ApiCredentials.gApiAid
            oRequest.sid = ApiCredentials.gApiSid
            oRequest.tzid = TimeZoneInfo.Local.Id
            oRequest.VerifiedEmailID = sVerifiedEmailID
            oRequest.IsNewVerifiedEmail = mbIsNewItem

            Dim oClient As New OaApiClient.EVerifiedEmail.EditGet(ApiHttpClient.gApiHttpClient)
            ' The checks run in order: transport failure, then a null result, then
            ' PermissionDenied. Only a result that passes all three replaces mItem. Transport and
            ' null-result failures share -101 and differ only in their text.
            If oClient.DoAction(oRequest) <> 0 Then
                iReturn = -101
                ErrorDescription = oClient.HttpError.Message
            ElseIf oClient.ResultObject Is Nothing Then
                iReturn = -101
                ErrorDescription = "Unable to load the verified email. The result is null."
            ElseIf oClient.ResultObject.PermissionDenied = True Then
                iReturn = -102
                ErrorDescription = "Permission denied"
            Else
                mItem = oClient.ResultObject
            End If
        End If

        Return iReturn
    End Function

    ''' <summary>
    ''' The assigned user is preselected; a new item with no assigned user takes the current
    ''' user.
    ''' </summary>
    Private Sub LoadUsers()
        Dim sAssignedUid As String = mItem.AssignedToUid
        ' An empty assignment falls back to the signed-in user, so a new item is assigned to its
        ' creator by default.
        If String.IsNullOrEmpty(sAssignedUid) Then sAssignedUid = ApiCredentials.gApiUid

        cboAssignedTo.Items.Clear()
        If mItem.Users IsNot Nothing Then
            For Each oUser As UserName.UserNameItem In mItem.Users
                ' Disabled users are skipped unless they are the assigned one, so an existing
                ' assignment stays visible and selected. For example, with A enabled and B
                ' disabled but assigned, both are listed and B is selected.
                If oUser.IsDisabled = False OrElse oUser.UserID = sAssignedUid Then
                    Dim i As Integer = cboAssignedTo.Items.Add(New AccListBoxItem(ApiUserNameItem.FormatName(oUser), oUser.UserID))
                    If oUser.UserID = sAssignedUid Then cboAssignedTo.SelectedIndex = i
                End If
            Next
        End If
        ' If the assigned user is not in the list, the first entry is chosen, and saving would
        ' assign to that user. With an empty list nothing is selected, and mySave refuses to save.
        If cboAssignedTo.SelectedIndex < 0 AndAlso cboAssignedTo.Items.Count > 0 Then cboAssignedTo.SelectedIndex = 0
    End Sub

    Private Function mySave() As Integer
        Dim iReturn As Integer
        Try
            ' Both values are trimmed before validation and are sent trimmed.
            Dim sEmailName As String = txtEmailName.Text.Trim
            Dim sEmailAddress As String = txtEmailAddress.Text.Trim

            If String.IsNullOrWhiteSpace(sEmailName) Then
                iReturn = -101
                ErrorDescription = "Please enter a valid Name."
            ElseIf sEmailAddress.Contains("@") = False OrElse sEmailAddress.Contains(" ") Then
                iReturn = -101
                ErrorDescription = "Please enter a valid Email Address."
            ElseIf cboAssignedTo.SelectedItem Is Nothing Then
                iReturn = -101
                ErrorDescription = "Please select the user this email is assigned to."
            End If

            If iReturn = 0 Then
                Dim oRequest As New EVerifiedEmail.EditSaveRequest
                oRequest.aid = ApiCredentials.gApiAid
                oRequest.sid = ApiCredentials.gApiSid
                oRequest.tzid = TimeZoneInfo.Local.Id
                oRequest.IsNewVerifiedEmail = mbIsNewItem
                ' The ID is taken from the loaded item, not from the argument given to SetupForm.
                oRequest.VerifiedEmailID = mItem.VerifiedEmailID
                oRequest.EmailName = sEmailName
                oRequest.EmailAddress = sEmailAddress
                ' ItemKey holds the UserID that LoadUsers stored with each entry.
                oRequest.AssignedToUid = CType(cboAssignedTo.SelectedItem, AccListBoxItem).ItemKey

                Dim oClient As New OaApiClient.EVerifiedEmail.EditSave(ApiHttpClient.gApiHttpClient)
                If oClient.DoAction(oRequest) <> 0 Then
                    iReturn = -101
                    ErrorDescription = oClient.HttpError.Message
                ElseIf oClient.ResultObject Is Nothing Then
                    iReturn = -101
                    ErrorDescription = "Unable to save. The result is null."
                ElseIf oClient.ResultObject.PermissionDenied = True Then
                    iReturn = -102
                    ErrorDescription = "Permission denied"
                Else
                    ' Saved follows the service's IsSaved flag, so a return of 0 alone does not
                    ' mean the item was written.
                    Saved = oClient.ResultObject.IsSaved
                    SavedVerifiedEmailID = oClient.ResultObject.VerifiedEmailID
                End If
            End If
        Catch ex As Exception
            iReturn = -136
            ErrorDescription = "Unable to save: " & ex.ToString
        End Try
        Return iReturn
    End Function

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Saved = False
        Close()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' On failure the dialog stays open for correction. On success it closes, and the caller
        ' reads Saved and SavedVerifiedEmailID.
        If mySave() <> 0 Then
            MAIN1.oaMsgBox(Me, ErrorDescription, "")
        Else
            Close()
        End If
    End Sub

End Class
End Namespace
