' Gathers the contact commands run from the main form: linking the selected contact to folders,
' editing its mailing lists, undeleting, copying address text to the clipboard and opening the
' contact in a browser link. Most commands read the active entry ID from mainform.SRDisplay,
' reject it unless it is a "B" format GUID, show a modal form and then send a request through an
' OaApiClient action built from the global aid, sid and the local time zone ID. Each command
' brackets its work with MAIN1.gbBusyOn and gBusyOff and resets the cursor on the way out. After a
' successful change the contact's colour cache is cleared, the display redrawn and the dashboard
' folder panel refreshed. QuickAddressText is the shared helper both clipboard commands use to
' fetch each contact's text.
Imports System.Text

Namespace QUAVABEX
Module DbMainModContact


    ' Copy PB folder privileges to other folders
    Public Sub ContactAddToPBNet(mainform As DbmainFrm)
        Dim iReturn As Integer = 0
        Dim sError As String = ""
        Dim bDirty2 As Boolean

        ' The returned state is handed back to gBusyOff at the end, so nested busy calls restore
        ' what was there before.
        Dim bBusyOn As Boolean = MAIN1.gbBusyOn()

        Try

            'init cache here
            Dim fcc As DorvaZa.FolderCache.Cache = mainform.mFolderCacheNet

            ' fcc is the main form's folder cache and is passed to the dialog in SetupForm
            ' together with the contact's own folder IDs.
            Dim ActiveEntryID As String = mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current)

            ' An empty or badly formatted ID stops the command here with -110 and a prompt to pick
            ' a contact.
            If Not AccGuidHelper.IsValidGuid(ActiveEntryID, "B") Then
                iReturn = -110
                sError = "You must select a contact."
                GoTo ErrorHandler
            End If

            Dim cgnoResult As DorvaZa.Contact.EditGetResult = Nothing
            If iReturn = 0 Then
                ' Only the name is fetched; it supplies the text passed to SetupForm and catches
                ' permission denial before the folder cache is loaded. On a Nothing result the
                ' message comes from sError filled by this call.
                cgnoResult = QUAVABEX.ApiContactItem.GetContactNameOnly(ActiveEntryID, sError, False)
                If cgnoResult Is Nothing Then
                    iReturn = -101
                    GoTo ErrorHandler
                Else
                    If cgnoResult.PermissionDenied Then
                        iReturn = -102
                        sError = "Permission denied"
                        GoTo ErrorHandler
                    End If
                End If
            End If

            Dim myFolderIDs As List(Of String) = Nothing
            If iReturn = 0 Then
                Dim fcContact As DorvaZa.FolderCache.Cache = Nothing
                ' The contact's cache is flattened to unique IDs; a failure leaves iReturn nonzero
                ' and sError set by LoadFolderCacheContact.
                iReturn = DbMainModContact.LoadFolderCacheContact(ActiveEntryID, fcContact, sError)
                If iReturn = 0 Then
                    myFolderIDs = QUAVABEX.Api.ModelsEx.FolderCacheToListEx.UniqueIDs(fcContact)
                End If
            End If

            Dim bDoSave As Boolean
            Dim startCheckedStringUIDs As List(Of String) = Nothing
            Dim checkedStringUIDs As List(Of String) = Nothing
            If iReturn = 0 Then
                Using frmAddToPBNetX = New QUAVABEX.frmAddToPBNet
                    With frmAddToPBNetX

                        .SetupForm(QUAVABEX.ApiContactNameItem.FormatFirstLastOrCompany(cgnoResult.Name), myFolderIDs, fcc)
                        ' Snapshot taken right after setup and before the user touches the dialog;
                        ' the diff below compares the final state against it.
                        startCheckedStringUIDs = .GetCheckedUniqueIDs

                        ' Default cursor while the dialog is open; the wait cursor returns only
                        ' when the user chooses to save.
                        System.Windows.Forms.Cursor.Current = Cursors.Default
                        .ShowDialog(mainform)
                        bDoSave = .DoSave
                        If bDoSave Then
                            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                            checkedStringUIDs = .CheckedUniqueIDs
                        End If

                    End With 'frmAddToPBNet
                End Using
            End If

            'determine changes, if any
            Dim addFolders As New List(Of String)
            Dim remFolders As New List(Of String)
            ' Example: start {A,B}, final {B,C} gives add {C} and remove {A}. An empty final set
            ' removes every starting folder, and an empty start adds every checked one. If the
            ' dialog is not saved both lists stay empty and no request is sent. Contains is a list
            ' scan, so the cost grows with the product of both counts.
            If iReturn = 0 Then
                If bDoSave Then
                    If checkedStringUIDs?.Count > 0 Then
                        If startCheckedStringUIDs?.Count > 0 Then
                            'create the difference strings
                            For Each sUID In checkedStringUIDs
                                If Not (startCheckedStringUIDs.Contains(sUID)) Then
                                    addFolders.Add(sUID)
                                End If
                            Next
                            For Each sUID In startCheckedStringUIDs
                                If Not (checkedStringUIDs.Contains(sUID)) Then
                                    remFolders.Add(sUID)
                                End If
                            Next
                        Else
                            addFolders.AddRange(checkedStringUIDs)
                        End If
                    Else
                        If startCheckedStringUIDs?.Count > 0 Then
                            remFolders.AddRange(startCheckedStringUIDs)
                        End If
                    End If
                End If
            End If

            If iReturn = 0 Then
                ' An unchanged selection sends nothing and leaves bDirty2 False, so no redraw
                ' follows.
                If addFolders?.Count > 0 OrElse remFolders?.Count > 0 Then

                    Dim req As New DorvaZa.ContactFolderLinks.UpdateRequest
                    With req
                        .aid = QUAVABEX.ApiCredentials.gApiAid
                        .sid = QUAVABEX.ApiCredentials.gApiSid
                        .tzid = TimeZoneInfo.Local.Id

                        .EntryID = ActiveEntryID
                        .RemoveUniqueIDs = remFolders
                        .AddUniqueIDs = addFolders
                        'don't need to specify item type
                    End With

                    ' A nonzero DoAction means the HTTP call failed; its message becomes the error
                    ' text.
                    Dim client As New OaApiClient.ContactFolderLinks.Update(QUAVABEX.ApiHttpClient.gApiHttpClient)
                    If client.DoAction(req) <> 0 Then
                        sError = client.HttpError.Message
                        iReturn = -101
                    Else
                        Dim result As DorvaZa.ContactFolderLinks.UpdateResult = client.ResultObject

                        ' FolderDenied only chooses the wording; either way the update is treated
                        ' as failed. IsChanged decides whether the display needs refreshing.
                        If result.PermissionDenied Then
                            iReturn = -101
                            If result.FolderDenied Then
                                sError = "Permission denied for one or more folders."
                            Else
                                sError = "Permission denied"
                            End If
                        Else
                            If result.IsChanged Then
                                bDirty2 = True
                            End If
                        End If

                    End If
                End If

            End If

            If iReturn = 0 Then
                If bDirty2 Then

                    ' Order matters: the contact's cached colour data is dropped before the redraw
                    ' so the redraw cannot reuse it, then the dashboard folders are refreshed for
                    ' the same entry.
                    mainform.SRDisplay.ClearEntryColorDataCacheAll(ActiveEntryID)

                    mainform.SRDisplay.DrawDisplay(-1)
                    'seems this is better than just the contact (contact can now change static folder membership)
                    QUAVABEX.DbMainModDashboard.myRefreshPersonalDashboardPanelFolders(mainform, ActiveEntryID)
                End If

            End If

        Catch ex As Exception
            ' The full exception text, stack included, is what the user sees.
            iReturn = -101
            sError = ex.ToString
        End Try

ErrorHandler:

        ' No message box appears when sError is blank or whitespace.
        If Not String.IsNullOrWhiteSpace(sError) Then
            MAIN1.oaMsgBox(mainform, sError, "")
        End If
        System.Windows.Forms.Cursor.Current = Cursors.Default
        MAIN1.gBusyOff(bBusyOn)


    End Sub

    ''' <summary>
    ''' Retrieve the Contact folder cache
    ''' </summary>
    Public Function LoadFolderCacheContact(sEntryID As String, ByRef fc As DorvaZa.FolderCache.Cache, Optional ByRef sError As String = Nothing) As Integer
        Try
            fc = Nothing

            Dim req As New DorvaZa.FolderCache.CacheContactRequest
            With req

                .aid = QUAVABEX.ApiCredentials.gApiAid
                .sid = QUAVABEX.ApiCredentials.gApiSid
                .tzid = TimeZoneInfo.Local.Id

                .EntryID = sEntryID

                ' Every folder category is requested, along with inactive proxies, lists and
                ' inactive or key folder status.
                .GetMyFolders = True
                .GetMyPB = True
                .GetProxyFolders = True
                .GetProxyPB = True
                .GetPublicFolders = True
                .GetSharedFolders = True
                .IncludeInactiveProxies = True
                .IncludeLists = True
                .IncludeInactiveFolderStatus = True
                .IncludeKeyFolderStatus = True

            End With
            Dim client As New OaApiClient.FolderCache.CacheContact(QUAVABEX.ApiHttpClient.gApiHttpClient)
            If client.DoAction(req) <> 0 Then
                Throw New Exception(client.HttpError.Message)
            End If
            Dim result As DorvaZa.FolderCache.CacheContactResult = client.ResultObject

            fc = result.Cache

            Return 0

        Catch ex As Exception
            sError = ex.ToString()

        End Try


        Return -101

    End Function


    ' Edit contact mailing lists


    Public Sub EditContactMailingListsNet(mainform As DbmainFrm)
        Dim iReturn As Integer = 0

        On Error GoTo ErrorHandler
        Dim bBusyOn As Boolean = MAIN1.gbBusyOn()

        Dim ActiveEntryID As String = mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current)

        ' The message is shown here and iReturn set to -1, so every later stage is skipped.
        If Not AccGuidHelper.IsValidGuid(ActiveEntryID, "B") Then
            iReturn = -1
            MAIN1.oaMsgBox(mainform, "You must select a contact.", "")
        End If

        Dim bUpdatedFolderLinks As Boolean
        Dim bUpdateMailingListOptions As Boolean
        If iReturn = 0 Then
            Using frmX = New QUAVABEX.frmMailingListEditNet
                With frmX
                    ' A nonzero setup result is reported with the form's ErrorDescription and the
                    ' dialog is never shown.
                    iReturn = .SetupForm(mainform, ActiveEntryID)
                    If iReturn <> 0 Then
                        MAIN1.oaMsgBox(mainform, "Unable to setup the mailing list editor" & Environment.NewLine & .ErrorDescription, "")
                    Else
                        If Not .HasMailingLists Then
                            'not an error condition, just show message with button to go to my folders to designate the folders
                            Dim sMsg = "There are no Mailing Lists available." & Environment.NewLine & Environment.NewLine &
                            "Would you like to designate one or more folders as Mailing Lists?"
                            ' A Yes answer reuses bUpdateMailingListOptions so the options screen
                            ' opens after the form is disposed.
                            bUpdateMailingListOptions = MAIN1.oaMsgBoxYesNo(mainform, sMsg, "", False, False)
                        Else
                            System.Windows.Forms.Cursor.Current = Cursors.Default
                            .ShowDialog(mainform)
                            bUpdatedFolderLinks = .UpdatedFolderLinks
                            bUpdateMailingListOptions = .ShowMailingListOptions
                        End If
                    End If
                End With
            End Using
        End If


        If iReturn = 0 Then
            If bUpdateMailingListOptions Then
                ' MailingListOptions is the left operand of OrElse, so it always runs, and its
                ' result is combined with any link change made in the editor.
                bUpdatedFolderLinks = DbMainModOptions.MailingListOptions(mainform) OrElse bUpdatedFolderLinks
            End If
        End If

        If iReturn = 0 Then
            If bUpdatedFolderLinks Then

                mainform.SRDisplay.ClearEntryColorDataCacheAll(ActiveEntryID)

                mainform.SRDisplay.DrawDisplay(-1)
                'seems this is better than just the contact (contact can change static folder membership)
                QUAVABEX.DbMainModDashboard.myRefreshPersonalDashboardPanelFolders(mainform, ActiveEntryID)
            End If
        End If

ErrorExit:
        ' Resume Next keeps the cleanup going even if one restore step fails.
        On Error Resume Next

        System.Windows.Forms.Cursor.Current = Cursors.Default
        MAIN1.gBusyOff(bBusyOn)
        Exit Sub

ErrorHandler:
        ' Resume clears the pending error and sends control to the shared cleanup.
        Resume ErrorExit

    End Sub


    ''' <summary>
    ''' Shows the undelete form, then returns focus to panelSR and restores busy state. With Resume
    ''' Next, a failure in setup or the dialog is skipped rather than raised.
    ''' </summary>
    Public Sub UndeleteContacts(mainform As DbmainFrm)
        On Error Resume Next
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Dim bBusyOn As Boolean = MAIN1.gbBusyOn()

        Using frmUndelete1 = New QUAVABEX.frmUndelete
            frmUndelete1.SetupForm()

            System.Windows.Forms.Cursor.Current = Cursors.Default
            frmUndelete1.ShowDialog(mainform)
            frmUndelete1.Close()
        End Using 'frmUndelete1

        mainform.ActiveControl = mainform.panelSR
        MAIN1.gBusyOff(bBusyOn)
        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Copies one contact's text to the clipboard, optionally after a settings-only dialog. A
    ''' failed setup or a dialog closed without bOK jumps to cleanup and copies nothing.
    ''' </summary>
    Public Function CopyContactToClipboard(mainform As DbmainFrm, sEntryID As String, bShowSettings As Boolean) As Integer
        On Error Resume Next
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        'set up for the settings
        Dim bBusyOn As Boolean = MAIN1.gbBusyOn()

        If Not AccGuidHelper.IsValidGuid(sEntryID, "B") Then
            MAIN1.oaMsgBox(mainform, "You must select a contact.", "")
            GoTo ErrorHandler
        End If

        If bShowSettings Then
            Using frmCopyToClipboard1 = New QUAVABEX.frmCopyToClipboard
                With frmCopyToClipboard1
                    Dim iReturn As Integer = .SetupFormSettingsOnly(QUAVABEX.AccPBGlobals.gPBUserSettings)
                    If iReturn <> 0 Then
                        MAIN1.oaMsgBox(mainform, "Unable to complete this operation." & Environment.NewLine & Environment.NewLine & .ErrorDescription, "")
                        GoTo ErrorHandler
                    End If

                    System.Windows.Forms.Cursor.Current = Cursors.Default
                    .ShowDialog(appformDbmain)

                    If Not .bOK Then
                        GoTo ErrorHandler
                    End If
                End With 'frmCopyToClipboard1
            End Using 'frmCopyToClipboard1
        End If

        'get the user settings
        Dim uSettings = New QUAVABEX.AccSettingsPaste

        ' Settings are read from gPBUserSettings only after the optional dialog has closed.
        uSettings.GetFromUserSettings(QUAVABEX.AccPBGlobals.gPBUserSettings)

        ' A Nothing result means QuickAddressText already reported the failure, so the clipboard
        ' is left untouched.
        Dim sText As String = DbMainModContact.QuickAddressText(mainform, sEntryID, uSettings)
        If Not sText Is Nothing Then
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetText(sText)
        End If

ErrorHandler:
        mainform.ActiveControl = mainform.panelSR
        System.Windows.Forms.Cursor.Current = Cursors.Default
        MAIN1.gBusyOff(bBusyOn)
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Function

    ''' <summary>
    ''' Builds a quick address request from the paste settings and returns the server's text. On any
    ''' failure it shows the message itself and returns Nothing, which callers test for.
    ''' </summary>
    Public Function QuickAddressText(mainform As DbmainFrm, sEntryID As String, Optional uSettings As QUAVABEX.AccSettingsPaste = Nothing) As String
        Dim sError As String = ""
        Dim sResult As String
        Dim iReturn As Integer

        'get the user settings
        If uSettings Is Nothing Then
            ' Reached only when the caller passes no settings; the list copy passes one instance
            ' so the loop does not reload them for every contact.
            uSettings = New QUAVABEX.AccSettingsPaste
            uSettings.GetFromUserSettings(QUAVABEX.AccPBGlobals.gPBUserSettings)
        End If
        Dim NameFormat As String
        NameFormat = uSettings.NameFormat
        Dim ForceTitle As Boolean
        ' Contains is case-sensitive, so only the exact upper-case phrase turns ForceTitle on.
        If NameFormat.Contains("FULL NAME") Then
            ForceTitle = True
        End If


        Dim req As New DorvaZa.Contact.QuickAddressRequest

        With req
            .aid = QUAVABEX.ApiCredentials.gApiAid
            .sid = QUAVABEX.ApiCredentials.gApiSid
            .tzid = TimeZoneInfo.Local.Id

            .EntryID = sEntryID

            .IncludeDate = uSettings.UseDate

            .NameFormat = NameFormat
            .ForceTitle = ForceTitle

            .AddressCount = uSettings.AddressCount
            .AddressCSZFormat = ""
            .UseAddressType = uSettings.UseAddressType

            .PhoneCount = uSettings.PhoneCount

            .EmailCount = uSettings.EmailCount
            .WebCount = uSettings.WebCount
            .UseCustoms = uSettings.UsePanels
            .UseCats = uSettings.UseCategories

            .UseNotes = uSettings.UsePublicNotes
            .UseMyNotes = uSettings.UsePrivateNotes

        End With

        Dim client As New OaApiClient.Contact.QuickAddress(QUAVABEX.ApiHttpClient.gApiHttpClient)

        ' A failed HTTP call gives -101 with the HTTP message appended to a fixed prefix.
        If client.DoAction(req) <> 0 Then
            sError = "Unable to get the Contact." & Environment.NewLine & Environment.NewLine & client.HttpError.Message
            iReturn = -101
        Else
            Dim result As DorvaZa.Contact.QuickAddressResult = client.ResultObject
            If result Is Nothing Then
                iReturn = -101
            Else
                ' NotFound is checked only inside PermissionDenied; both cases return -102 with
                ' different wording.
                If result.PermissionDenied Then
                    If result.NotFound Then
                        iReturn = -102
                        sError = "Contact not found"
                    Else
                        iReturn = -102
                        sError = "Contact access permission denied"
                    End If
                Else
                    sResult = result.Text

                End If
            End If

        End If


        ' Each failing call shows its own message box, so in the list loop several may appear in
        ' turn.
        If iReturn <> 0 Then
            MAIN1.oaMsgBox(mainform, sError, "")
        End If
        Return sResult


    End Function

    ''' <summary>
    ''' Lets the user copy either the selected contact or every contact in the current search
    ''' result. A valid selected contact is required in both cases. Cancelling sets -102 and goes
    ''' straight to cleanup.
    ''' </summary>
    Public Function CopyContactListToClipboard(mainform As DbmainFrm) As Integer
        On Error Resume Next
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        'set up for the settings
        Dim bBusyOn As Boolean = MAIN1.gbBusyOn()
        Dim iReturn As Integer = 0

        Dim sEntryID As String = mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current)

        If Not AccGuidHelper.IsValidGuid(sEntryID, "B") Then
            MAIN1.oaMsgBox(mainform, "You must select a contact.", "")
            iReturn = -1
            GoTo ErrorHandler
        End If

        Dim bCopyAllContacts As Boolean
        Using frmCopyToClipboard1 = New QUAVABEX.frmCopyToClipboard
            With frmCopyToClipboard1
                ' The current result's contact count is given to SetupFormForList before the
                ' dialog opens.
                iReturn = .SetupFormForList(QUAVABEX.AccPBGlobals.gPBUserSettings, mainform.SRDisplay.CurrentSearchResult.ContactCount)
                If iReturn <> 0 Then
                    MAIN1.oaMsgBox(mainform, "Unable to complete this operation." & Environment.NewLine & Environment.NewLine & .ErrorDescription, "")
                    GoTo ErrorHandler
                End If

                System.Windows.Forms.Cursor.Current = Cursors.Default
                .ShowDialog(appformDbmain)

                If .bOK Then
                    bCopyAllContacts = .AllContacts
                Else
                    iReturn = -102
                    GoTo ErrorHandler
                End If
            End With 'frmCopyToClipboard1
        End Using 'frmCopyToClipboard1

        'get the user settings
        Dim uSettings = New QUAVABEX.AccSettingsPaste

        uSettings.GetFromUserSettings(QUAVABEX.AccPBGlobals.gPBUserSettings)

        If iReturn = 0 Then
            ' The single-contact path uses the same helper and settings as the list, then skips to
            ' cleanup.
            If Not bCopyAllContacts Then
                Dim sText = DbMainModContact.QuickAddressText(mainform, sEntryID, uSettings)
                If Not sText Is Nothing Then
                    My.Computer.Clipboard.Clear()
                    My.Computer.Clipboard.SetText(sText)
                End If
                GoTo ErrorHandler
            End If
        Else
            GoTo ErrorHandler
        End If

        Dim Percent As frmStopPercent = Nothing
        Dim bModalSim1 As Boolean

        If iReturn = 0 Then
            If bCopyAllContacts Then
                ' Contact count is read again from the display for the current result and bounds
                ' the loop below.
                Dim tContactCount = mainform.SRDisplay.ContactCount(AccPBSRDisplay.SearchResultIndex_Enum.Current)
                Dim sBuild As System.Text.StringBuilder = Nothing

                'follow thru to operate on all contacts in the list

                If tContactCount > 0 Then

                    If iReturn = 0 Then

                        ' The progress form runs as a simulated modal over mainform; bModalSim1
                        ' records that StopModalSim is owed in cleanup.
                        Percent = New frmStopPercent
                        Percent.Text = "Copy to Clipboard"
                        Percent.SetMessage("")
                        Percent.PercentOn()
                        Percent.StartModalSim(mainform)

                        bModalSim1 = True

                        Dim bCancel As Boolean
                        ' Loop runs 1 to the count while EntryID is zero-based, hence iCtr1 - 1.
                        ' Stop is checked before each fetch and again after the progress update.
                        For iCtr1 = 1 To tContactCount
                            If Percent.Stopped() Then
                                bCancel = True
                                Exit For
                            End If

                            Dim tEntryID = mainform.SRDisplay.EntryID(iCtr1 - 1, AccPBSRDisplay.SearchResultIndex_Enum.Current)

                            Dim sText = DbMainModContact.QuickAddressText(mainform, tEntryID, uSettings)
                            If bCancel Then
                                Exit For
                            End If

                            ' Blank texts are skipped. A separator follows each text except at the
                            ' last index, so three filled contacts give text, separator, text,
                            ' separator, text; if the last one is blank the output ends with a
                            ' separator.
                            If Not String.IsNullOrWhiteSpace(sText) Then
                                If sBuild Is Nothing Then
                                    sBuild = New System.Text.StringBuilder(sText).AppendLine()
                                Else
                                    sBuild.Append(sText).AppendLine()
                                End If
                                If iCtr1 < tContactCount Then
                                    sBuild.Append("--------------------------------------------------------").AppendLine()
                                End If
                            End If

                            ' Example: on the second of four contacts the form gets 2 and 4.
                            Percent.SetPercent(iCtr1, tContactCount, False)
                            If Percent.Stopped() Then
                                bCancel = True
                                Exit For
                            End If

                        Next 'iCtr1
                    End If

                    ' Whatever was gathered before a stop is still copied; an empty builder leaves
                    ' the clipboard alone.
                    If sBuild IsNot Nothing AndAlso sBuild.Length > 0 Then
                        My.Computer.Clipboard.Clear()
                        My.Computer.Clipboard.SetText(sBuild.ToString)
                    End If

                End If
            End If
        End If
ErrorHandler:
        ' StopModalSim runs only if it was started, and Close only if the form exists, so early
        ' exits before the loop are handled too.
        If bModalSim1 Then
            Percent.StopModalSim()
            bModalSim1 = False
        End If
        If Not Percent Is Nothing Then
            Percent.Close()
            Percent = Nothing
        End If

        mainform.ActiveControl = mainform.panelSR
        System.Windows.Forms.Cursor.Current = Cursors.Default
        MAIN1.gBusyOff(bBusyOn)
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Function

    ''' <summary>
    ''' Opens the selected contact in the default browser through a link built from its ID in "N"
    ''' format. Any exception, including a failed Process.Start, is caught and ignored.
    ''' </summary>
    Public Sub OpenContactInOAMobile(mainform As DbmainFrm)
        Try


            Dim sEntryID As String = mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current)

            If Not AccGuidHelper.IsValidGuid(sEntryID, "B") Then
                MAIN1.oaMsgBox(mainform, "You must select a contact.", "")
            Else

                Dim sSendLink As String = $"https://app.contacts-mobile.example/contact/review/{AccGuidHelper.ConvertGuidFormat(sEntryID, "N")}"

                System.Diagnostics.Process.Start(sSendLink)

            End If
        Catch
        End Try


    End Sub

End Module
End Namespace
