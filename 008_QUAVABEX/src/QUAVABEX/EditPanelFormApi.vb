' A form for editing one panel. EditPanel checks the ID, loads the panel and its lists through
' ApiFieldPanel.EditGetPanel, and copies them into the controls. The user can rename the panel,
' mark it inactive, choose which users may access it, and add, remove or reorder its linked
' fields. On save, SaveForm compares the controls with the loaded snapshot and sends EditSave a
' request whose Update flags mark only the parts that changed. EditPanel must run before any
' handler, because every handler reads the lists it fills. Save and Cancel hide the form rather
' than close it, so Saved and ErrorDescription can still be read afterwards.
Option Strict Off
Option Explicit On

Imports OA_Directory_Viewer
Imports OaApiClient.Util
Imports DorvaZa.FieldPanel
Imports DorvaZa.Fields


'------------------------------------------------------------------------------
' Name: EditPanelFormApi
' Desc: Shows the panel details in a tab control
Namespace QUAVABEX
Partial Public Class EditPanelFormApi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the message for the most recent failure. EditPanel clears it, and LoadPanel and
    ''' SaveForm set it when they return a nonzero code.
    ''' </summary>
    Public Property ErrorDescription As String
    ''' <summary>
    ''' Becomes True only when the server's EditSaveResult reports IsSaved. EditPanel, Cancel and
    ''' SaveForm reset it to False first.
    ''' </summary>
    Public Property Saved As Boolean
    ''' <summary>
    ''' Assigned only after the GUID check passes. It is later sent as the PanelID of the save
    ''' request.
    ''' </summary>
    Private msPanelID As String
    ''' <summary>
    ''' The loaded panel, kept unchanged as the baseline that SaveForm compares the controls
    ''' against.
    ''' </summary>
    Private mPanel As PanelItem
    ''' <summary>
    ''' The full field catalogue. The ApiFieldPanel lookups use it to turn list-box keys back into
    ''' field items.
    ''' </summary>
    Private mFields As List(Of LinkedFieldItem)
    Private mUsers As List(Of UserItem)
    ''' <summary>
    ''' The field links in their loaded order. SaveForm compares them by position, so reordering
    ''' alone counts as a change.
    ''' </summary>
    Private mFieldLinks As List(Of LinkedFieldItem)
    ''' <summary>
    ''' The loaded access users. SaveForm compares them as a set, so their order does not matter.
    ''' </summary>
    Private mUserLinks As List(Of UserItem)

    '------------------------------------------------------------------------------
    ' Name: EditPanel
    ' Desc: Loads the panel data for editing
    Public Function EditPanel(ByVal sPanelID As String) As Integer
        Try
            Me.Icon = My.Resources.ico101
            ErrorDescription = ""
            Saved = False
            ' An ID that fails the helper's check stops everything here, before any API call is
            ' made.
            If AccGuidHelper.IsValidGuidAndNotNullGuid(sPanelID, "B") = False Then
                ErrorDescription = "Invalid PanelID"
                ' EditPanel returns -113 here. The catch block also returns -113, so only
                ' ErrorDescription tells the two failures apart.
                EditPanel = -113
            Else
                msPanelID = sPanelID
            End If
            ' The function's return value starts at 0. LoadPanel therefore runs only when
            ' validation passed, and CopyToForm only when LoadPanel also returned 0.
            If EditPanel = 0 Then EditPanel = LoadPanel()
            If EditPanel = 0 Then CopyToForm()
        Catch ex As Exception
            ErrorDescription = "Unable to Edit Panel Properties" & System.Environment.NewLine & System.Environment.NewLine & ex.ToString
            EditPanel = -113
        End Try
    End Function

    Private Function LoadPanel() As Integer
        ' Returns -101 for no result, -102 for denied or not found, -103 for a missing panel, and
        ' 0 on success.
        Dim oResult As EditGetResult = ApiFieldPanel.EditGetPanel(msPanelID, ErrorDescription)
        If oResult Is Nothing Then Return -101
        If oResult.PermissionDenied Then
            ' NotFound is checked only inside the denied branch. A result with NotFound set but
            ' not PermissionDenied continues to the Panel check and returns -103 instead.
            If oResult.NotFound Then
                ErrorDescription = "Panel not found"
            Else
                ErrorDescription = "Permission denied"
            End If
            Return -102
        End If
        If oResult.Panel Is Nothing Then ErrorDescription = "Panel is null" : Return -103
        mPanel = oResult.Panel
        mFieldLinks = oResult.LinkedFields
        mUserLinks = oResult.SelectedUsers
        mFields = oResult.AllFields
        mUsers = oResult.AllUsers
        ' Missing lists become empty lists, so the For Each loops and Count comparisons in
        ' CopyToForm and SaveForm never meet Nothing.
        If mFieldLinks Is Nothing Then mFieldLinks = New List(Of LinkedFieldItem)
        If mUserLinks Is Nothing Then mUserLinks = New List(Of UserItem)
        If mFields Is Nothing Then mFields = New List(Of LinkedFieldItem)
        If mUsers Is Nothing Then mUsers = New List(Of UserItem)
        Return 0
    End Function

    ''' <summary>
    ''' Needs a successful LoadPanel, because it reads mPanel and all four lists without null
    ''' checks.
    ''' </summary>
    Private Sub CopyToForm()

        Dim oPanel As DorvaZa.FieldPanel.PanelItem = mPanel

        'Show the name
        lblPanelName.Text = oPanel.PanelName

        'Show the create/edit dates
        Dim dTemp As DateTime
        lblCreateDate.Text = ""
        lblEditDate.Text = ""
        ' A year of 2000 or earlier, such as the default DateTime, counts as unset. The edit date
        ' is shown only when the create date is.
        If oPanel.CreateUtcDate.Year > 2000 Then
            dTemp = oPanel.CreateUtcDate.ToLocalTime
            ' Uses the long date pattern and 12-hour time, giving text like "<long date> at 3:05
            ' PM" followed by "by <user>" on a second line.
            lblCreateDate.Text = dTemp.ToString("D") & " at " & dTemp.ToString("h:mm tt") & System.Environment.NewLine & "by " & oPanel.CreateUserName
            If oPanel.EditUtcDate.Year > 2000 Then
                dTemp = oPanel.EditUtcDate.ToLocalTime
                lblEditDate.Text = dTemp.ToString("D") & " at " & dTemp.ToString("h:mm tt") & System.Environment.NewLine & "by " & oPanel.EditUserName
            End If
        End If
        chkInactive.Checked = oPanel.IsInactive
        ' Only this branch makes the inactive labels visible.
        If oPanel.IsInactive Then
            dTemp = oPanel.InactiveUtcDate.ToLocalTime
            lblInactiveDate.Text = dTemp.ToString("D") & " at " & dTemp.ToString("h:mm tt") & System.Environment.NewLine & "by " & oPanel.InactiveUserName
            lblInactiveDate2.Visible = True
            lblInactiveDate.Visible = True
        End If

        ' Clears only the local alias. The code below keeps reading the same object through
        ' mPanel.
        oPanel = Nothing

        'Show the panel access settings
        If mPanel.IsAccessLevelSelectUsers Then
            optAccess1.Checked = True
        Else
            optAccess0.Checked = True
        End If

        ' Display the users assigned to this panel
        lstAccessUsers.Items.Clear()
        ' Linked users come first, checked and in link order, with an "(inactive)" suffix where
        ' needed. A link whose ID is missing from mUsers is silently left out.
        For Each oUserLink As UserItem In mUserLinks
            Dim oUserItem As UserItem = ApiFieldPanel.UserItemFromUserID(mUsers, oUserLink.UserID)
            If oUserItem IsNot Nothing Then
                Dim sUser As String = oUserItem.UserFullName
                If oUserItem.IsInactive Then sUser = sUser & " (inactive)"
                ' Items.Add returns the new item's index, which SetItemChecked needs.
                Dim itemIndex As Integer = lstAccessUsers.Items.Add(New AccListBoxItem(sUser, oUserItem.UserID))
                lstAccessUsers.SetItemChecked(itemIndex, True)
            End If
        Next
        ' Active users that are not linked are then added unchecked. Inactive users appear only if
        ' they are already linked.
        For Each oUserItem As UserItem In mUsers
            If oUserItem.IsInactive = False Then
                Dim oUserLink As UserItem = ApiFieldPanel.UserItemFromUserID(mUserLinks, oUserItem.UserID)
                If oUserLink Is Nothing Then
                    lstAccessUsers.Items.Add(New AccListBoxItem(oUserItem.UserFullName, oUserItem.UserID))
                End If
            End If
        Next
        If lstAccessUsers.Items.Count > 0 Then lstAccessUsers.SelectedIndex = 0

        lstFields.Items.Clear()
        ' A linked field whose ID is missing from mFields is dropped from the list. The next save
        ' then sees a count difference and sends a field update.
        For Each oFieldLink As LinkedFieldItem In mFieldLinks
            Dim oField As LinkedFieldItem = ApiFieldPanel.LinkedFieldItemFromFieldID(mFields, oFieldLink.FieldID)
            If oField IsNot Nothing Then
                If oField.IsInactive Then
                    lstFields.Items.Add(New AccListBoxItem(oField.FieldName & " (inactive)", oField.FieldID))
                Else
                    lstFields.Items.Add(New AccListBoxItem(oField.FieldName, oField.FieldID))
                End If
            End If
        Next
        If lstFields.Items.Count > 0 Then lstFields.SelectedIndex = 0

    End Sub

    '------------------------------------------------------------------------------
    ' Name: cmdAddField_Click
    ' Desc: Add a field to the panel
    Private Sub cmdAddField_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmdAddField.Click
        ' Any failing statement is skipped silently, so this handler never raises an error.
        On Error Resume Next

        Dim oAvailableFields As New List(Of LinkedFieldItem)
        ' The offer list is built from the list box rather than mFieldLinks. Fields added but not
        ' yet saved are therefore not offered again.
        Dim oLoadedLinks As List(Of LinkedFieldItem) = CopyFieldLinksFromForm()
        For Each oField As LinkedFieldItem In mFields
            Dim oLoadedLink As LinkedFieldItem = ApiFieldPanel.LinkedFieldItemFromFieldID(oLoadedLinks, oField.FieldID)
            If oLoadedLink Is Nothing Then
                If oField.IsInactive = False Then
                    ' Only active, unlisted fields are offered, each passed as a new copy rather
                    ' than the catalogue object.
                    oAvailableFields.Add(New LinkedFieldItem With {.FieldID = oField.FieldID, .FieldName = oField.FieldName, .IsInactive = oField.IsInactive})
                End If
            End If
        Next
        If oAvailableFields.Count = 0 Then
            MAIN1.oaMsgBox(Me, "There are no available fields to add to the panel.", "")
            Exit Sub
        End If
        Using oFieldForm As New PanelAddFieldsFormApi
            oFieldForm.SetupForm(oAvailableFields)
            oFieldForm.ShowDialog(Me)
            If oFieldForm.Save Then
                ' If SelectedFieldIDs is Nothing, the comparison yields Nothing, which If treats
                ' as False.
                If oFieldForm?.SelectedFieldIDs?.Count > 0 Then
                    For Each sFieldID As String In oFieldForm.SelectedFieldIDs
                        Dim oField As LinkedFieldItem = ApiFieldPanel.LinkedFieldItemFromFieldID(mFields, sFieldID)
                        If oField IsNot Nothing Then
                            ' New fields are appended at the end of the list. They need no
                            ' inactive suffix, since only active fields were offered.
                            lstFields.Items.Add(New AccListBoxItem(oField.FieldName, oField.FieldID))
                        End If
                    Next
                End If

            End If
        End Using
    End Sub

    '------------------------------------------------------------------------------
    ' Name: cmdCancel_Click
    ' Desc: 
    Private Sub cmdCancel_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        On Error Resume Next

        Saved = False
        ' Hides rather than closes, so the form's properties stay readable after the dialog
        ' returns.
        Me.Hide()

    End Sub

    '------------------------------------------------------------------------------
    ' Name: cmdEditName_Click
    ' Desc: Edit the panel name
    Private Sub cmdEditName_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmdEditName.Click
        On Error Resume Next

        Dim oForm As Form = Nothing
        Dim sNewVal As String = ""
        Dim sOldVal As String = lblPanelName.Text
        If modInbox.InBoxNew("", "Enter a new value for the Panel Name:", sOldVal, 200, sNewVal, oForm, False) Then
            ' A blank entry is rejected with a message and leaves the label unchanged.
            If String.IsNullOrWhiteSpace(sNewVal) Then
                oaMsgBox(Me, "You must enter a value to make the change.", "")
            Else
                ' The trimmed name is what SaveForm compares with mPanel.PanelName. Re-entering
                ' the current name therefore counts as no change.
                lblPanelName.Text = sNewVal.Trim
            End If
        End If

    End Sub

    '------------------------------------------------------------------------------
    ' Name: cmdMoveFieldDown_Click
    ' Desc: Move the selected field down in the list
    Private Sub cmdMoveFieldDown_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmdMoveFieldDown.Click
        On Error Resume Next

        Dim iIndex As Integer = lstFields.SelectedIndex
        ' The upper bound stops the last item from moving. For example, with [A,B,C] and index 0
        ' selected, the result is [B,A,C] with index 1 selected.
        If iIndex >= 0 AndAlso iIndex < lstFields.Items.Count - 1 Then
            Dim oItem As AccListBoxItem = lstFields.SelectedItem
            lstFields.Items.RemoveAt(iIndex)
            lstFields.Items.Insert(iIndex + 1, oItem)
            lstFields.SelectedIndex = iIndex + 1
        End If

        ' If we don't do this cmdMoveFieldDown grabs focus and the users can't select with keyboard alone
        lstFields.Focus()

    End Sub

    '------------------------------------------------------------------------------
    ' Name: cmdMoveFieldUp_Click
    ' Desc: Move the selected field up in the list
    Private Sub cmdMoveFieldUp_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmdMoveFieldUp.Click
        On Error Resume Next

        Dim iIndex As Integer = lstFields.SelectedIndex
        ' Index 0 cannot move up, and -1 means nothing is selected.
        If iIndex > 0 Then
            Dim oItem As AccListBoxItem = lstFields.SelectedItem
            lstFields.Items.RemoveAt(iIndex)
            lstFields.Items.Insert(iIndex - 1, oItem)
            lstFields.SelectedIndex = iIndex - 1
        End If

        ' If we don't do this cmdMoveFieldUp grabs focus and the users can't select with keyboard alone
        lstFields.Focus()

    End Sub

    '------------------------------------------------------------------------------
    ' Name: cmdRemoveField_Click
    ' Desc: Remove the selected field from the panel
    Private Sub cmdRemoveField_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmdRemoveField.Click
        On Error Resume Next

        Dim iIndex As Integer = lstFields.SelectedIndex
        If iIndex >= 0 AndAlso iIndex < lstFields.Items.Count Then
            Dim oItem As AccListBoxItem = lstFields.SelectedItem
            If oaMsgBoxYesNo(Me, "Are you sure you want to remove '" & oItem.ItemString & "'?", "", False, False) Then
                lstFields.Items.RemoveAt(iIndex)
                ' Removing the last item moves the selection to the new last item. Removing the
                ' only item leaves -1, so no selection is set.
                If iIndex >= lstFields.Items.Count Then iIndex = lstFields.Items.Count - 1
                If iIndex >= 0 Then lstFields.SelectedIndex = iIndex
            End If
        End If

        ' If we don't do this cmdRemoveField grabs focus and the users can't select with keyboard alone
        lstFields.Focus()
    End Sub

    '------------------------------------------------------------------------------
    ' Name: cmdSave_Click
    ' Desc: Save the form and close
    Private Sub cmdSave_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        On Error Resume Next

        ' The form hides even after a failure, once the message has been shown. When nothing
        ' changed, SaveForm returns 0 and Saved stays False.
        If SaveForm() <> 0 Then
            oaMsgBox(Me, ErrorDescription, "")
        End If
        Me.Hide()
    End Sub

    'Save the form
    Private Function SaveForm() As Integer
        ' Returns 0 on success or when nothing changed, in which case no request is sent. Returns
        ' -101 for an HTTP failure, -102 for permission denied and -1001 for an exception.
        Try
            Saved = False
            Dim bNameChange As Boolean, bInactiveChange As Boolean, bAccessChange As Boolean, bFieldChange As Boolean
            If mPanel.PanelName <> lblPanelName.Text Then bNameChange = True
            If mPanel.IsInactive <> chkInactive.Checked Then bInactiveChange = True
            If mPanel.IsAccessLevelSelectUsers <> optAccess1.Checked Then bAccessChange = True
            Dim oUserLinks As List(Of UserItem) = Nothing
            ' Switching to the all-users option while links exist counts as an access change.
            ' oUserLinks then stays Nothing and is sent that way.
            If optAccess1.Checked = False Then
                If mUserLinks.Count > 0 Then
                    bAccessChange = True
                End If
            Else
                oUserLinks = CopyUserLinksFromForm()
                ' Compares as a set: equal counts plus every form ID found among the loaded links.
                ' For example, loaded {A,B} against form {A,C} counts as a change because C is not
                ' found.
                If oUserLinks.Count <> mUserLinks.Count Then
                    bAccessChange = True
                ElseIf oUserLinks.Count > 0 Then
                    For Each oLink As UserItem In oUserLinks
                        Dim oLoadedLink As UserItem = ApiFieldPanel.UserItemFromUserID(mUserLinks, oLink.UserID)
                        If oLoadedLink Is Nothing Then
                            bAccessChange = True
                            Exit For
                        End If
                    Next
                End If
            End If
            ' Compares by position. Loaded [A,B] against form [B,A] differs at index 0, so the
            ' fields are marked changed.
            Dim oFieldLinks As List(Of LinkedFieldItem) = CopyFieldLinksFromForm()
            If oFieldLinks.Count <> mFieldLinks.Count Then
                bFieldChange = True
            ElseIf oFieldLinks.Count > 0 Then
                Dim index As Integer = 0
                For Each oLink As LinkedFieldItem In oFieldLinks
                    ' index moves through mFieldLinks in step with the loop. The equal-count check
                    ' above keeps it within range.
                    If mFieldLinks(index).FieldID <> oLink.FieldID Then
                        bFieldChange = True
                        Exit For
                    End If
                    index += 1
                Next
            End If
            If bNameChange = True OrElse bInactiveChange = True OrElse bAccessChange = True OrElse bFieldChange = True Then
                ' Every current value is sent, and the four Update flags tell the server which of
                ' them to apply.
                Dim oApiRequest As New DorvaZa.FieldPanel.EditSaveRequest With {.aid = ApiCredentials.gApiAid,
                    .sid = ApiCredentials.gApiSid,
                    .tzid = TimeZoneInfo.Local.Id,
                    .PanelID = msPanelID,
                    .PanelName = lblPanelName.Text,
                    .IsInactive = chkInactive.Checked,
                    .IsAccessLevelSelectUsers = optAccess1.Checked,
                    .SelectedUsers = oUserLinks,
                    .LinkedFields = oFieldLinks,
                    .UpdatePanelName = bNameChange,
                    .UpdateIsInactive = bInactiveChange,
                    .UpdateAccessLevel = bAccessChange,
                    .UpdateLinkedFields = bFieldChange
                    }
                Dim oApiClass As New OaApiClient.FieldPanel.EditSave(ApiHttpClient.gApiHttpClient)
                ' A nonzero DoAction result means the HTTP call failed. Its error message becomes
                ' ErrorDescription.
                If oApiClass.DoAction(oApiRequest) <> 0 Then
                    SaveForm = -101
                    ErrorDescription = oApiClass.HttpError.Message
                Else
                    Dim oApiResult As DorvaZa.FieldPanel.EditSaveResult = oApiClass.ResultObject
                    If oApiResult.PermissionDenied Then
                        SaveForm = -102
                        ErrorDescription = "Permission denied"
                    Else
                        ' Saved reflects the server's answer, which can be False even without an
                        ' error code.
                        Saved = oApiResult.IsSaved
                    End If
                End If
            End If
        Catch ex As Exception
            SaveForm = -1001
            ' The full exception text, including the stack trace, is what the Save handler shows.
            ErrorDescription = ex.ToString
        End Try
    End Function

    '------------------------------------------------------------------------------
    Private Function CopyUserLinksFromForm() As List(Of UserItem)
        ' Returns an empty list unless the select-users option is on. Otherwise it maps each
        ' checked item's key back to an item from mUsers.
        Dim aUserLinks As New List(Of UserItem)
        If optAccess1.Checked Then ' user links only matter if this option is on
            For Each itemSelectionCheck As AccListBoxItem In lstAccessUsers.CheckedItems
                aUserLinks.Add(ApiFieldPanel.UserItemFromUserID(mUsers, itemSelectionCheck.ItemKey))
            Next
        End If
        Return aUserLinks
    End Function

    '------------------------------------------------------------------------------
    Private Function CopyFieldLinksFromForm() As List(Of LinkedFieldItem)
        Dim oFieldLinks As New List(Of LinkedFieldItem)
        ' Walks the list box in display order. This is what lets SaveForm detect reordering.
        For Each itemFieldItem As AccListBoxItem In lstFields.Items
            oFieldLinks.Add(ApiFieldPanel.LinkedFieldItemFromFieldID(mFields, itemFieldItem.ItemKey))
        Next

        Return oFieldLinks

    End Function

End Class
End Namespace
