' Edits one user's rights in a dialog. SetupForm fills the controls from a UserRights object and
' from the preset levels in a GetLevelsResult, and SaveForm writes the controls back into a
' UserRights object. The level radio buttons decide whether the rights checklist shows a level's
' preset rights locked or lets them be edited. Switching level passes a new UserRights through
' SaveForm and then SetRights to redraw the list. SetRights, the Clear button and the ItemCheck
' handler that locks the checklist all share the mbRightsEnabled flag. Save and Cancel only set
' IsSaved and hide the form, so writing the result back needs a separate call to SaveForm.
Imports DorvaZa.Rights
Namespace QUAVABEX
Public Class frmUserRightsOptApi
    ''' <summary>
    ''' True only after Save is clicked; SetupForm and Cancel both reset it to False.
    ''' </summary>
    Public IsSaved As Boolean
    ''' <summary>
    ''' Preset data kept from SetupForm: Descriptions supplies the checklist texts, and SaveForm
    ''' copies the Readonly, Standard, Power or Max rights set into UserRights for the non-custom
    ''' levels.
    ''' </summary>
    Private mDefaults As GetLevelsResult
    ''' <summary>
    ''' While False, lstRights_ItemCheck undoes every check change, including changes made in code,
    ''' so SetRights turns it on while it fills the list.
    ''' </summary>
    Private mbRightsEnabled As Boolean
    ''' <summary>
    ''' Ids stored with each checklist item so SaveForm can map a checked item back to its
    ''' UserRights field, whatever the list order.
    ''' </summary>
    Const accRight_Contact_CreateNew As Integer = 1
    Const accRight_Contact_Edit As Integer = 2
    Const accRight_Contact_SetAccess As Integer = 3
    Const accRight_ContactDelete_OwnerOrProxy As Integer = 4
    Const accRight_ContactDelete_AnyOwner As Integer = 5
    Const accRight_Contact_GroupDelete As Integer = 6
    Const accRight_Contact_GroupChange As Integer = 7
    Const accRight_ContactOwner_AssignAny As Integer = 8
    Const accRight_DupMerge_Contact As Integer = 9
    Const accRight_DupMerge_MultipleContacts As Integer = 10

    Const accRight_Category_Modify As Integer = 11
    Const accRight_ExportData As Integer = 12
    Const accRight_ImportData As Integer = 13
    ''' <summary>
    ''' accRight_Fields_NewField pairs with Fields_ManageCustom and accRight_Fields_EditField with
    ''' Fields_ManageStandard, in both SetRights and SaveForm.
    ''' </summary>
    Const accRight_Fields_NewField As Integer = 14
    Const accRight_Fields_EditField As Integer = 15
    Const accRight_KeyFolders_ManageFirm As Integer = 16
    Const accRight_MailingLists_ManageFirm As Integer = 17
    Const accRight_Folders_ManagePublic As Integer = 18
    Const accRight_Folders_ManageShared As Integer = 19
    Const accRight_RelFolders_ViewAllMyPhoneBook As Integer = 20

    ''' <summary>
    ''' The level and owner handlers skip their work while the form is not Visible, so setting
    ''' controls here before the form is shown does not re-run optAssignClick or LoadOwnerUserNames.
    ''' </summary>
    Public Sub SetupForm(ByVal uRights As UserRights, ByVal uDefaults As GetLevelsResult, ByVal sUserName As String)
        On Error Resume Next
        Icon = My.Resources.ico101
        IsSaved = False
        lblUser.Text = sUserName
        mDefaults = uDefaults
        ' Must follow the mDefaults assignment, because SetRights reads the checklist texts from
        ' mDefaults.Descriptions.
        SetRights(uRights)
        ' The stored default owner is passed so that it stays listed and is preselected even if
        ' that user is inactive.
        LoadOwnerUserNames(uRights.ContactOwnerUidDefault)
        optContactAccess0.Checked = ApiRights.IsContactAccessOwner(uRights)
        optContactAccess1.Checked = ApiRights.IsContactAccessProxy(uRights)
        optContactAccess3.Checked = ApiRights.IsContactAccessPublicReadOnlyAll(uRights)
        optContactAccess4.Checked = ApiRights.IsContactAccessPublicReadOnlyInfo(uRights)
        optContactAccess2.Checked = ApiRights.IsContactAccessPublic(uRights)
        chkMarketing_EmailDisabled.Checked = uRights.Marketing_SendEmailDisabled
        chkMSO2ContactSync.Checked = uRights.MSO2ContactSync
        chkMSO2CalendarSync.Checked = uRights.MSO2CalendarSync
        ' Removing a tab only hides its controls; SaveForm still copies their checkbox values,
        ' which keep what was loaded above.
        If gFeatureStatus.IsDisableEmailMarketingAccount Then TabControl1.TabPages.Remove(TabPageMarketing)
        If gFeatureStatus.IsDisableOutlookSyncAccount Then TabControl1.TabPages.Remove(TabPageOutlookSync)
    End Sub
    Private Sub SetRights(ByVal uRights As UserRights)
        On Error Resume Next
        Dim uPbTextList As PBRightsText
        uPbTextList = mDefaults.Descriptions
        Dim bCustomRights As Boolean
        ' The checks run in order and the first match wins; a level that matches none of the four
        ' falls to optAssign1, which SaveForm writes back as the standard level.
        If ApiRights.IsUserLevelReadOnly(uRights) Then
            optAssign0.Checked = True
            bCustomRights = False
        ElseIf ApiRights.IsUserLevelPower(uRights) Then
            optAssign2.Checked = True
            bCustomRights = False
        ElseIf ApiRights.IsUserLevelMaxRights(uRights) Then
            optAssign3.Checked = True
            bCustomRights = False
        ElseIf ApiRights.IsUserLevelCustom(uRights) Then
            optAssign4.Checked = True
            bCustomRights = True
        Else
            optAssign1.Checked = True
            bCustomRights = False
        End If

        ' Turned on before filling so that lstRights_ItemCheck does not revert the SetItemChecked
        ' calls in AddToListBox; it is set to the real custom state afterwards.
        mbRightsEnabled = True
        lstRights.Items.Clear()
        With uRights
            ' The display order differs from the id numbering (AssignAny, id 8, is listed before
            ' DeleteAnyOwner, id 5); SaveForm goes by id, so reordering these lines changes only
            ' the display.
            AddToListBox(uPbTextList.Contact_CreateNew, accRight_Contact_CreateNew, .Contact_CreateNew)
            AddToListBox(uPbTextList.Contact_Edit, accRight_Contact_Edit, .Contact_Edit)
            AddToListBox(uPbTextList.Contact_SetAccess, accRight_Contact_SetAccess, .Contact_SetAccess)
            AddToListBox(uPbTextList.ContactDelete_OwnerOrProxy, accRight_ContactDelete_OwnerOrProxy, .ContactDelete_OwnerOrProxy)
            AddToListBox(uPbTextList.ContactOwner_AssignAny, accRight_ContactOwner_AssignAny, .ContactOwner_AssignAny)
            AddToListBox(uPbTextList.ContactDelete_AnyOwner, accRight_ContactDelete_AnyOwner, .ContactDelete_AnyOwner)
            AddToListBox(uPbTextList.Contact_GroupChange, accRight_Contact_GroupChange, .Contact_GroupChange)
            AddToListBox(uPbTextList.Contact_GroupDelete, accRight_Contact_GroupDelete, .Contact_GroupDelete)
            AddToListBox(uPbTextList.DupMerge_Contact, accRight_DupMerge_Contact, .DupMerge_Contact)
            AddToListBox(uPbTextList.DupMerge_MultipleContacts, accRight_DupMerge_MultipleContacts, .DupMerge_MultipleContacts)
            AddToListBox(uPbTextList.ExportData, accRight_ExportData, .ExportData)
            AddToListBox(uPbTextList.ImportData, accRight_ImportData, .ImportData)
            AddToListBox(uPbTextList.Category_Modify, accRight_Category_Modify, .Category_Modify)
            AddToListBox(uPbTextList.Fields_ManageCustom, accRight_Fields_NewField, .Fields_ManageCustom)
            AddToListBox(uPbTextList.Fields_ManageStandard, accRight_Fields_EditField, .Fields_ManageStandard)
            AddToListBox(uPbTextList.KeyFolders_ManageFirm, accRight_KeyFolders_ManageFirm, .KeyFolders_ManageFirm)
            AddToListBox(uPbTextList.MailingLists_ManageFirm, accRight_MailingLists_ManageFirm, .MailingLists_ManageFirm)
            AddToListBox(uPbTextList.Folders_ManagePublic, accRight_Folders_ManagePublic, .Folders_ManagePublic)
            AddToListBox(uPbTextList.Folders_ManageShared, accRight_Folders_ManageShared, .Folders_ManageShared)
            AddToListBox(uPbTextList.Folders_ViewAllMyPhoneBook, accRight_RelFolders_ViewAllMyPhoneBook, .Folders_ViewAllMyPhoneBook)
        End With
        ' Only the custom level leaves the list editable and the Clear button visible.
        mbRightsEnabled = bCustomRights
        cmdClearRights.Visible = mbRightsEnabled
        If mbRightsEnabled Then
            lblRights.Text = "Select the rights for this custom user."
        Else
            lblRights.Text = "These are the preset rights for this user's level."
        End If

    End Sub

    Private Sub AddToListBox(ByVal sDesc As String, ByVal accRightConst As Integer, ByVal bSelected As Boolean)
        On Error Resume Next
        Dim itmX As Integer

        ' Items.Add returns the new item's index, which is used to set its check state.
        itmX = lstRights.Items.Add(New AccListBoxItem(sDesc, accRightConst))

        If bSelected Then
            lstRights.SetItemChecked(itmX, True)
        End If

    End Sub


    ''' <summary>
    ''' For example, with the include box off and two users, one active and one inactive whose id
    ''' equals sUserID, both are listed and the inactive one is selected with the " (inactive)"
    ''' suffix.
    ''' </summary>
    Private Sub LoadOwnerUserNames(ByVal sUserID As String)
        On Error Resume Next
        Dim ai As AccListBoxItem
        Dim itmX As Integer

        Dim bIncludeDisabled As Boolean = chkOwnerIncludeDisabled.Checked

        cboOwner.Items.Clear()
        With cboOwner
            For Each au As AccNetCacheUser In gUserCache
                ' A user is listed if inactive users are wanted, if the user is active, or if it
                ' is the one to preselect.
                If bIncludeDisabled OrElse Not au.IsDisabled OrElse au.UserID = sUserID Then
                    If au.IsDisabled Then
                        .Items.Add(New AccListBoxItem(au.GetFirstLast(False) & " (inactive)", au.UserID))
                    Else
                        .Items.Add(New AccListBoxItem(au.GetFirstLast(False), au.UserID))
                    End If
                End If
            Next

            For itmX = 0 To .Items.Count - 1 Step 1
                ai = .Items.Item(itmX)
                If ai.ItemKey = sUserID Then
                    .SelectedIndex = itmX
                    ' Only a match turns chkDefaultOwner on; nothing here turns it off.
                    chkDefaultOwner.Checked = True
                    Exit For
                End If
            Next
            ' With no match the first listed user is selected, and chkDefaultOwner keeps its
            ' previous state.
            If .SelectedIndex < 0 Then .SelectedIndex = 0
        End With
    End Sub

    ''' <summary>
    ''' Also used by optAssignClick on a new UserRights to work out what the checklist should show
    ''' after a level change.
    ''' </summary>
    Public Sub SaveForm(ByVal uRights As UserRights)
        On Error Resume Next

        Dim bCustomRights As Boolean
        ' A preset level replaces every checklist right with that level's defaults from mDefaults,
        ' and only the custom level reads the checklist; for example, with Power checked,
        ' mDefaults.PowerRights is copied and the list is ignored.
        If optAssign0.Checked Then
            uRights.UserLevel = ApiRights.UserLevelReadOnly()
            ApiRights.CopyPBRights(uRights, mDefaults.ReadonlyRights)
        ElseIf optAssign2.Checked Then
            uRights.UserLevel = ApiRights.UserLevelPower()
            ApiRights.CopyPBRights(uRights, mDefaults.PowerRights)
        ElseIf optAssign3.Checked Then
            uRights.UserLevel = ApiRights.UserLevelMaxRights()
            ApiRights.CopyPBRights(uRights, mDefaults.MaxRights)
        ElseIf optAssign4.Checked Then
            uRights.UserLevel = ApiRights.UserLevelCustom()
            bCustomRights = True
        Else
            uRights.UserLevel = ApiRights.UserLevelStandard()
            ApiRights.CopyPBRights(uRights, mDefaults.StandardRights)
        End If

        If bCustomRights Then
            For itmX As Integer = 0 To lstRights.Items.Count - 1
                Dim cbi As AccListBoxItem = lstRights.Items(itmX)
                Dim bSelected As Boolean = lstRights.GetItemChecked(itmX)
                ' ItemData holds the id given in AddToListBox; an id with no Case here leaves its
                ' field unchanged.
                Select Case cbi.ItemData
                    Case accRight_Contact_CreateNew
                        uRights.Contact_CreateNew = bSelected
                    Case accRight_Contact_Edit
                        uRights.Contact_Edit = bSelected
                    Case accRight_Fields_EditField
                        uRights.Fields_ManageStandard = bSelected
                    Case accRight_Fields_NewField
                        uRights.Fields_ManageCustom = bSelected
                    Case accRight_Contact_SetAccess
                        uRights.Contact_SetAccess = bSelected
                    Case accRight_ContactDelete_OwnerOrProxy
                        uRights.ContactDelete_OwnerOrProxy = bSelected
                    Case accRight_ContactDelete_AnyOwner
                        uRights.ContactDelete_AnyOwner = bSelected
                    Case accRight_ContactOwner_AssignAny
                        uRights.ContactOwner_AssignAny = bSelected
                    Case accRight_Category_Modify
                        uRights.Category_Modify = bSelected
                    Case accRight_Folders_ManagePublic
                        uRights.Folders_ManagePublic = bSelected
                    Case accRight_Folders_ManageShared
                        uRights.Folders_ManageShared = bSelected
                    Case accRight_Contact_GroupChange
                        uRights.Contact_GroupChange = bSelected
                    Case accRight_Contact_GroupDelete
                        uRights.Contact_GroupDelete = bSelected
                    Case accRight_DupMerge_Contact
                        uRights.DupMerge_Contact = bSelected
                    Case accRight_DupMerge_MultipleContacts
                        uRights.DupMerge_MultipleContacts = bSelected

                    Case accRight_MailingLists_ManageFirm
                        uRights.MailingLists_ManageFirm = bSelected
                    Case accRight_KeyFolders_ManageFirm
                        uRights.KeyFolders_ManageFirm = bSelected
                    Case accRight_RelFolders_ViewAllMyPhoneBook
                        uRights.Folders_ViewAllMyPhoneBook = bSelected
                    Case accRight_ImportData
                        uRights.ImportData = bSelected
                    Case accRight_ExportData
                        uRights.ExportData = bSelected
                End Select
            Next
        End If

        uRights.MSO2ContactSync = chkMSO2ContactSync.Checked
        uRights.MSO2CalendarSync = chkMSO2CalendarSync.Checked

        ' Cleared first so that a default owner is saved only when the box is checked, an item is
        ' selected and its key passes the GUID check with format "B".
        uRights.ContactOwnerUidDefault = ""
        If chkDefaultOwner.Checked Then
            If Not cboOwner.SelectedItem Is Nothing Then
                Dim ai As AccListBoxItem
                ai = cboOwner.SelectedItem
                If AccGuidHelper.IsValidGuid(ai.ItemKey, "B") Then uRights.ContactOwnerUidDefault = ai.ItemKey
            End If
        End If

        ' Any state the first four options don't match, including none checked, is saved as public
        ' access.
        If optContactAccess0.Checked Then
            uRights.ContactAccessDefault = ApiRights.ContactAccessOwner()
        ElseIf optContactAccess1.Checked Then
            uRights.ContactAccessDefault = ApiRights.ContactAccessProxy()
        ElseIf optContactAccess3.Checked Then
            uRights.ContactAccessDefault = ApiRights.ContactAccessPublicReadOnlyAll()
        ElseIf optContactAccess4.Checked Then
            uRights.ContactAccessDefault = ApiRights.ContactAccessPublicReadOnlyInfo()
        Else
            uRights.ContactAccessDefault = ApiRights.ContactAccessPublic()
        End If

        uRights.Marketing_SendEmailDisabled = chkMarketing_EmailDisabled.Checked

    End Sub
    ''' <summary>
    ''' Enables the owner picker only while a default owner is wanted; nothing happens while the
    ''' form is hidden.
    ''' </summary>
    Private Sub chkDefaultOwner_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkDefaultOwner.CheckStateChanged
        On Error Resume Next
        Dim bEnabled As Boolean
        If Visible Then
            bEnabled = chkDefaultOwner.Checked
            cboOwner.Enabled = bEnabled
            chkOwnerIncludeDisabled.Enabled = bEnabled
        End If
    End Sub

    Private Sub chkOwnerIncludeDisabled_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkOwnerIncludeDisabled.CheckStateChanged
        On Error Resume Next
        Dim sUserID As String = ""

        ' The selected key is read before LoadOwnerUserNames clears the combo box.
        If Visible Then
            If Not cboOwner.SelectedItem Is Nothing Then
                Dim ai As AccListBoxItem = cboOwner.SelectedItem
                sUserID = ai.ItemKey
            End If

            ' The list is rebuilt keeping the current choice, which stays listed even if
            ' inactive. If the user is listed, chkDefaultOwner is turned on.
            LoadOwnerUserNames(sUserID)
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        On Error Resume Next
        IsSaved = False
        ' Hide rather than Close keeps the form and its controls available for a later SaveForm
        ' call.
        Me.Hide()
    End Sub

    Private Sub cmdClearRights_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClearRights.Click
        On Error Resume Next
        Dim itmX As Integer

        ' Has no effect on preset levels, where the list is locked and the button is hidden.
        If mbRightsEnabled Then
            For itmX = 0 To lstRights.Items.Count - 1
                lstRights.SetItemChecked(itmX, False)
            Next
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        On Error Resume Next
        Me.IsSaved = True
        Me.Hide()
    End Sub
    ''' <summary>
    ''' One handler serves all five level buttons; CheckedChanged also fires for the button being
    ''' cleared, so only the newly checked one acts.
    ''' </summary>
    Private Sub optAssign_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optAssign3.CheckedChanged, optAssign2.CheckedChanged, optAssign1.CheckedChanged, optAssign0.CheckedChanged, optAssign4.CheckedChanged
        Dim eventSenderTemp As RadioButton = eventSender
        If eventSenderTemp.Checked And Visible = True Then
            On Error Resume Next
            optAssignClick()
        End If
    End Sub

    ''' <summary>
    ''' Switching from Power to Custom: SaveForm reads the Power checks still shown into the new
    ''' UserRights as custom rights, and SetRights redraws them unlocked, so a custom level starts
    ''' from the previous level's rights. Switching to a preset copies that level's defaults
    ''' instead.
    ''' </summary>
    Private Sub optAssignClick()
        On Error Resume Next
        Dim uRights As UserRights = New UserRights
        SaveForm(uRights)
        SetRights(uRights)
    End Sub
    Private Sub lstRights_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles lstRights.ItemCheck
        ' Restores the previous check state for any change, by the user or by code, while the list
        ' shows a preset level.
        If Not mbRightsEnabled Then e.NewValue = e.CurrentValue
    End Sub
End Class
End Namespace
