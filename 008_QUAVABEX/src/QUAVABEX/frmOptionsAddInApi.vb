' Shows the add-in options as a checked list and saves the user's changes through the options API.
' SetupForm must run first: it stores the caller's AddinSettings, then adds one row per add-in
' that is neither deprecated nor disabled by the global feature flags, checked according to the
' current setting. Selecting a row shows its description. Save copies each visible row's check
' state back into that same settings object and sends a request only when something changed. It
' restores the prior values if the save fails. Callers read Saved and ErrorDescription after the
' form closes.
Imports DorvaZa.Options
Imports OaApiClient


Namespace QUAVABEX
Public Class frmOptionsAddInApi
    ''' <summary>
    ''' Filled only when SetupForm returns non-zero, as "Unable to setup the form. " followed by the
    ''' cause.
    ''' </summary>
    Public ErrorDescription As String
    ''' <summary>
    ''' Becomes True only after the API accepts a save; closing with no changes leaves it False even
    ''' though Save returns 0.
    ''' </summary>
    Public Saved As Boolean
    ''' <summary>
    ''' Holds the caller's own settings object, not a copy, so mySave's edits are visible to the
    ''' caller.
    ''' </summary>
    Private mAddinSettings As AddinSettings
    ''' <summary>
    ''' Each item text is both the row's display text and the key that mySave matches in its Select
    ''' Case, so one change here updates both sides.
    ''' </summary>
    Private mItem_AccMenuMSWord As String = "Accelerator Menu in Microsoft Word"
    Private mItem_AccMenuWordPerfect As String = "Accelerator Menu in WordPerfect"
    Private mItem_OutlookSync As String = "Outlook Sync"
    Private mItem_ContactRefSearch As String = "Contact Reference Search"
    Private mItem_BackgroundIntel As String = "Contact Notations"
    Private mItem_ReferralField As String = "Referral Field"
    Private mItem_SpellCheck As String = "Notes Spell Check"

    ''' <summary>
    ''' Shown in txtDescription when the matching row is selected.
    ''' </summary>
    Private mDesc_AccMenuMSWord As String = "The Accelerator Menu in Microsoft Word is a set of macros and document templates that enable the creation of custom documents populated by contact data in Office Accelerator. This is our most popular add-in and makes mail merge easy."
    Private mDesc_AccMenuWordPerfect As String = "The Accelerator Menu in WordPerfect is a set of macros and document templates that enable the creation of custom documents populated by contact data in Office Accelerator."
    Private mDesc_OutlookSync As String = "Outlook Sync will synchroize the contacts of your 'My Phone Book' folder and your calendar to your computer's installation of Microsoft Outlook. Only versions of Outlook 2007 or higher may be supported. This add-in is likely to be replaced with different functionality in future versions."
    Private mDesc_ContactRefSearch As String = "The Contact Reference Search will search various resources within your Office Accelerator data to identify any references of a contact or company. This add-in will be removed in future versions and is expected to be replaced with a built-in feature."
    Private mDesc_BackgroundIntel As String = "Contact Notations provide time stamped notes for a contact. This add-in may be merged with the 'Activity Log' feature in future versions."
    Private mDesc_ReferralField As String = "The referral field on the contact edit screen has been replaced by the Referral tab on the Dashboard of the main phone book screen. This add-in will be removed in future versions."
    Private mDesc_SpellCheck As String = "Spell Check on the contact edit screen for 'Notes' and 'My Notes' is disabled by default. This feature currently does not work on the Surface tablets even when enabled. You must restart the phone book after changing this option."

    Public Sub New()
        InitializeComponent()
        ErrorDescription = ""
        Saved = False
        mAddinSettings = Nothing
    End Sub

    ''' <summary>
    ''' Returns 0 on success, -155 or -156 when an argument is missing, and -144 when an exception
    ''' is thrown.
    ''' </summary>
    Public Function SetupForm(
        ByVal uAddinSettings As AddinSettings,
        ByVal uAddinDeprecated As AddinSettings) As Integer

        Dim xReturnCode As Integer
        Dim xErrorDescription As String = ""

        Try
            Me.ErrorDescription = ""
            Me.Saved = False
            Me.Icon = My.Resources.ico101

            ' Settings is tested first, so when both arguments are Nothing the result is -155.
            If (uAddinSettings Is Nothing) Then
                xReturnCode = -155
                xErrorDescription = "AddinSettings is not set."
            ElseIf (uAddinDeprecated Is Nothing) Then
                xReturnCode = -156
                xErrorDescription = "AddinDeprecated is not set."
            Else
                ' Only the settings object is kept; the deprecated flags are used just to filter
                ' rows below.
                mAddinSettings = uAddinSettings
            End If

            ' Exit Try still runs Finally, which records ErrorDescription for the failing code.
            If (xReturnCode <> 0) Then Exit Try

            With Me.lstOptions.Items
                ' Clearing first lets SetupForm be called again without duplicating rows.
                .Clear()

                ' The Boolean passed to Add is the row's initial checked state, so the list starts
                ' out matching the stored settings.
                If (uAddinDeprecated.AccMenuMSWord = False) AndAlso (AccLogin4.gFeatureStatus.IsDisableAccMenuWord = False) Then
                    .Add(New AccListBoxItem(mItem_AccMenuMSWord, mItem_AccMenuMSWord, mDesc_AccMenuMSWord), mAddinSettings.AccMenuMSWord)
                End If
                If (uAddinDeprecated.AccMenuWordPerfect = False) AndAlso (AccLogin4.gFeatureStatus.IsDisableAccMenuWP = False) Then
                    .Add(New AccListBoxItem(mItem_AccMenuWordPerfect, mItem_AccMenuWordPerfect, mDesc_AccMenuWordPerfect), mAddinSettings.AccMenuWordPerfect)
                End If
                If (uAddinDeprecated.OutlookSync = False) AndAlso (AccLogin4.gFeatureStatus.IsDisableOutlookSyncUser = False) Then
                    .Add(New AccListBoxItem(mItem_OutlookSync, mItem_OutlookSync, mDesc_OutlookSync), mAddinSettings.OutlookSync)
                End If

                ' Unlike the other rows, this row depends only on the deprecated flag and has no
                ' feature-status check.
                If (uAddinDeprecated.ContactRefSearch = False) Then
                    .Add(New AccListBoxItem(mItem_ContactRefSearch, mItem_ContactRefSearch, mDesc_ContactRefSearch), mAddinSettings.ContactRefSearch)
                End If

                If (uAddinDeprecated.BackgroundIntel = False) AndAlso (AccLogin4.gFeatureStatus.IsDisableIntels = False) Then
                    .Add(New AccListBoxItem(mItem_BackgroundIntel, mItem_BackgroundIntel, mDesc_BackgroundIntel), mAddinSettings.BackgroundIntel)
                End If
                If (uAddinDeprecated.ReferralField = False) AndAlso (AccLogin4.gFeatureStatus.IsDisableReferralField = False) Then
                    .Add(New AccListBoxItem(mItem_ReferralField, mItem_ReferralField, mDesc_ReferralField), mAddinSettings.ReferralField)
                End If
                If (uAddinDeprecated.SpellCheck = False) AndAlso (AccLogin4.gFeatureStatus.IsDisableNotesSpellCheck = False) Then
                    .Add(New AccListBoxItem(mItem_SpellCheck, mItem_SpellCheck, mDesc_SpellCheck), mAddinSettings.SpellCheck)
                End If

            End With

        Catch ex As Exception
            xReturnCode = -144
            xErrorDescription = ex.ToString()
        Finally
            If (xReturnCode <> 0) Then Me.ErrorDescription = "Unable to setup the form. " & xErrorDescription
        End Try

        SetupForm = xReturnCode
    End Function

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Saved = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' On failure mySave has already shown the message, and the form stays open so the user can
    ''' retry or cancel.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim xReturnCode As Integer
        xReturnCode = Me.mySave()
        If (xReturnCode = 0) Then Me.Close()
    End Sub

    Private Function mySave() As Integer
        Dim xReturnCode As Integer
        Dim xIsDirty As Boolean
        Dim xIsChecked As Boolean
        Dim xErrorDescription As String = ""
        Dim xOld As Boolean() = Nothing

        Try
            ' Snapshot order must match the xOld(0) to xOld(6) indexes used for the restore in
            ' Finally.
            xOld = New Boolean() {Me.mAddinSettings.AccMenuMSWord, Me.mAddinSettings.AccMenuWordPerfect, Me.mAddinSettings.OutlookSync, Me.mAddinSettings.ContactRefSearch, Me.mAddinSettings.BackgroundIntel, Me.mAddinSettings.ReferralField, Me.mAddinSettings.SpellCheck}
            ' Only rows that SetupForm added are visited, so hidden add-ins keep their stored
            ' values.
            For Each xItem As AccListBoxItem In Me.lstOptions.Items
                xIsChecked = Me.lstOptions.CheckedItems.Contains(xItem)
                With xItem
                    Select Case .ItemKey
                        Case mItem_AccMenuMSWord
                            ' Example: AccMenuMSWord is True and the row is unchecked. xIsChecked
                            ' is False, the comparison is True, so xIsDirty becomes True and the
                            ' setting becomes False. OrElse keeps xIsDirty True once any row
                            ' differs.
                            xIsDirty = xIsDirty OrElse (Me.mAddinSettings.AccMenuMSWord <> xIsChecked)
                            Me.mAddinSettings.AccMenuMSWord = xIsChecked
                        Case mItem_AccMenuWordPerfect
                            xIsDirty = xIsDirty OrElse (Me.mAddinSettings.AccMenuWordPerfect <> xIsChecked)
                            Me.mAddinSettings.AccMenuWordPerfect = xIsChecked
                        Case mItem_OutlookSync
                            xIsDirty = xIsDirty OrElse (Me.mAddinSettings.OutlookSync <> xIsChecked)
                            Me.mAddinSettings.OutlookSync = xIsChecked
                        Case mItem_ContactRefSearch
                            xIsDirty = xIsDirty OrElse (Me.mAddinSettings.ContactRefSearch <> xIsChecked)
                            Me.mAddinSettings.ContactRefSearch = xIsChecked
                        Case mItem_BackgroundIntel
                            xIsDirty = xIsDirty OrElse (Me.mAddinSettings.BackgroundIntel <> xIsChecked)
                            Me.mAddinSettings.BackgroundIntel = xIsChecked
                        Case mItem_ReferralField
                            xIsDirty = xIsDirty OrElse (Me.mAddinSettings.ReferralField <> xIsChecked)
                            Me.mAddinSettings.ReferralField = xIsChecked
                        Case mItem_SpellCheck
                            xIsDirty = xIsDirty OrElse (Me.mAddinSettings.SpellCheck <> xIsChecked)
                            Me.mAddinSettings.SpellCheck = xIsChecked
                        ' Rows whose key matches none of the item texts are ignored.
                        Case Else
                            'N/A
                    End Select
                End With
            Next xItem

            ' With no differences no request is sent, the return code stays 0 and Saved stays
            ' False.
            If (xIsDirty = True) Then
                Dim xRequest As New AddinSaveRequest
                xRequest.aid = ApiCredentials.gApiAid
                xRequest.sid = ApiCredentials.gApiSid
                ' Sends the local Windows time zone identifier with the request.
                xRequest.tzid = System.TimeZoneInfo.Local.Id
                xRequest.Settings = mAddinSettings

                Dim xApiClient As New OaApiClient.Options.AddinSave(ApiHttpClient.gApiHttpClient)
                ' A non-zero DoAction result is a transport failure (-1001). A response that
                ' reports PermissionDenied is a refusal (-1002).
                If (xApiClient.DoAction(xRequest) <> 0) Then
                    xErrorDescription = "Unable to save the Add-in Settings." & System.Environment.NewLine & System.Environment.NewLine & xApiClient.HttpError.Message
                    xReturnCode = -1001
                ElseIf (xApiClient.ResultObject.PermissionDenied = True) Then
                    xErrorDescription = "Unable to save the Add-in Settings." & System.Environment.NewLine & System.Environment.NewLine & "Permission denied"
                    xReturnCode = -1002
                Else
                    Saved = True
                End If
            End If

        Catch ex As Exception
            ' Any exception, including one from a missing settings object when SetupForm was not
            ' run, gives -122.
            xReturnCode = -122
            xErrorDescription = ex.ToString
        Finally
            ' Puts back the snapshot so the caller's object does not keep values the server never
            ' accepted. xOld is Nothing only if the exception happened before the snapshot was
            ' taken.
            If (xReturnCode <> 0) AndAlso (xOld IsNot Nothing) Then
                With Me.mAddinSettings
                    .AccMenuMSWord = xOld(0)
                    .AccMenuWordPerfect = xOld(1)
                    .OutlookSync = xOld(2)
                    .ContactRefSearch = xOld(3)
                    .BackgroundIntel = xOld(4)
                    .ReferralField = xOld(5)
                    .SpellCheck = xOld(6)
                End With
            End If
            ' Every failure path above sets a description, so each failure reaches the user here.
            If (xErrorDescription.Length > 0) Then MAIN1.oaMsgBox(Me, xErrorDescription, "")
        End Try

        mySave = xReturnCode
    End Function

    ''' <summary>
    ''' The selected row's description is shown; clearing the selection empties the text box.
    ''' </summary>
    Private Sub lstOptions_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles lstOptions.SelectedIndexChanged
        If (Me.lstOptions.SelectedItem IsNot Nothing) Then
            Dim xItem As AccListBoxItem = Me.lstOptions.SelectedItem
            Me.txtDescription.Text = xItem.ItemDescription

        Else
            Me.txtDescription.Text = ""

        End If
    End Sub
End Class
End Namespace
