' Deletes a whole contact, or one of its address, phone, e-mail or web records, through the API
' client after a yes/no confirmation. Each routine builds a request from the global API
' credentials and the local time zone ID and sends it with the shared HTTP client. All of them
' read the result flags the same way. A transport failure shows the HTTP error; permission denied
' counts only when the item is neither missing nor already gone; and deleted, not found or already
' deleted all count as success. On success the contact is dropped from SRDisplay, or the dashboard
' panel for that contact is refreshed.
Imports OaApiClient

Namespace QUAVABEX
Module DbMainModContactDelete


    ''' <summary>
    ''' Checks delete rights, then the selection, then asks the user, and only then calls the
    ''' server. bReallyDo and iRetc both gate each stage, so a No answer or a failed check skips the
    ''' rest. Answering No leaves sErrDesc empty, so nothing more is shown.
    ''' </summary>
    Public Sub DeleteSelectedContactNew(mainform As DbmainFrm, Optional bDoMsg As Boolean = True)

        On Error GoTo PROC_ERR

        'just deletes from the Phone Book
        Dim iRetc As Integer
        Dim bBusyOn As Boolean
        Dim bReallyDo As Boolean
        Dim sEntryID As String
        Dim sErrDesc As String = ""

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        bBusyOn = MAIN1.gbBusyOn

        'make sure the Search Results panel has the focus - this will cause the data entry panel lostfocus code to occur
        mainform.ActiveControl = mainform.panelSR

        mainform.ActiveControl = mainform.panelSR

        bReallyDo = True
        If bReallyDo Then
            If iRetc = ERR_NONE Then
                ' Either delete right is enough to continue here. Whether the right covers this
                ' contact's owner is left to the server, whose PermissionDenied flag is handled
                ' below.
                If Not mAccPBUserRights.gPBUserRights.ContactDelete_OwnerOrProxy AndAlso Not mAccPBUserRights.gPBUserRights.ContactDelete_AnyOwner Then
                    iRetc = -1
                    sErrDesc = "You do not have permission to delete contacts."
                End If
            End If
        End If

        ' sEntryID is reset so that it holds a value even when the rights check has already failed
        ' and the selection stage is skipped.
        sEntryID = ""
        If bReallyDo Then
            If iRetc = ERR_NONE Then
                sEntryID = mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current)
                If Not AccGuidHelper.IsValidGuid(sEntryID, "B") Then
                    sErrDesc = "You must select a contact."
                    iRetc = -1
                End If
            End If
        End If

        If bReallyDo Then
            If iRetc = ERR_NONE Then
                bReallyDo = MAIN1.oaMsgBoxYesNo(mainform, _
                    "Are you sure you want to DELETE the selected contact from the Phone Book?" _
                    & System.Environment.NewLine _
                    & System.Environment.NewLine _
                    & "You may want to use the 'Remove Contacts from Folder or List' option under the 'Contact' menu instead." _
                    , "", True, False)
            End If
        End If

        If bReallyDo Then
            If iRetc = ERR_NONE Then
                ' aid and sid come from ApiCredentials and are used the same way by every request
                ' in this module; tzid is the local time zone ID.
                Dim req As New DorvaZa.Contact.DeleteRequest With {
                    .aid = ApiCredentials.gApiAid,
                    .sid = ApiCredentials.gApiSid,
                    .tzid = TimeZoneInfo.Local.Id,
                    .EntryID = sEntryID
                }
                Dim client As New OaApiClient.Contact.Delete(ApiHttpClient.gApiHttpClient)
                ' A result other than ERR_NONE from DoAction means the HTTP call itself failed;
                ' its message is used and ResultObject is not read.
                If client.DoAction(req) <> ERR_NONE Then
                    sErrDesc = client.HttpError.Message
                    iRetc = -1001
                Else
                    With client.ResultObject
                        ' Worked cases: PermissionDenied together with NotFound is not an error
                        ' and takes the second branch, so the entry is still removed.
                        ' PermissionDenied alone gives -199 and a message. If none of the four
                        ' flags is set, nothing is removed and no message appears.
                        If .PermissionDenied AndAlso Not .NotFound AndAlso Not .AlreadyDeleted Then
                            sErrDesc = "You do not have permission to delete the contact."
                            iRetc = -199
                        ElseIf .IsDeleted OrElse .NotFound OrElse .AlreadyDeleted Then
                            '204 - deleted, not found or already deleted
                            mainform.SRDisplay.RemoveEntryByEntryIDAll(sEntryID, True)
                        End If
                    End With
                End If
            End If
        End If

PROC_EXIT:

        On Error Resume Next

        ' With bDoMsg False every message gathered above is suppressed, including the PROC_ERR
        ' text; the confirmation prompt is still shown.
        If bDoMsg Then
            If sErrDesc.Length > 0 Then
                MAIN1.oaMsgBox(mainform, sErrDesc, "")
            End If
        End If

        ' On every exit path gBusyOff gets the busy flag read at entry, and the wait cursor set at
        ' entry is cleared.
        gBusyOff(bBusyOn)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Exit Sub

PROC_ERR:

        sErrDesc = "Unable to delete the contact. " & Err.Description
        iRetc = -12
        Resume PROC_EXIT

    End Sub

    ''' <summary>
    ''' The entry and record IDs go to the server as given, without a GUID or rights check here, so
    ''' the server reply decides the outcome. The confirmation comes first, before any request is
    ''' built, and a No answer sets -1 with no message.
    ''' </summary>
    Public Sub DeleteAddressNew(mainform As DbmainFrm, sEntryID As String, sDataID As String)

        On Error GoTo PROC_ERR

        Dim iRetc As Integer = 0
        Dim sErrDesc As String = ""
        Dim bReallyDo As Boolean

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim bBusyOn As Boolean = MAIN1.gbBusyOn

        bReallyDo = MAIN1.oaMsgBoxYesNo(mainform, "Are you sure you want to DELETE the selected Address?", "", True, False)
        If Not bReallyDo Then
            iRetc = -1
        End If

        If iRetc = ERR_NONE Then
            ' RecordID names the address record inside the contact identified by EntryID.
            Dim req As New DorvaZa.Contact.DeleteAddressRequest With {
                .aid = ApiCredentials.gApiAid,
                .sid = ApiCredentials.gApiSid,
                .tzid = TimeZoneInfo.Local.Id,
                .EntryID = sEntryID,
                .RecordID = sDataID
            }
            Dim client As New OaApiClient.Contact.DeleteAddress(ApiHttpClient.gApiHttpClient)
            If client.DoAction(req) <> ERR_NONE Then
                sErrDesc = client.HttpError.Message
                iRetc = -1001
            Else
                With client.ResultObject
                    If .PermissionDenied AndAlso Not .NotFound AndAlso Not .AlreadyDeleted Then
                        sErrDesc = "You do not have permission to delete the item."
                        iRetc = -199
                    ' On success the dashboard panel for the contact is refreshed instead of the
                    ' search results, because the contact itself remains.
                    ElseIf .IsDeleted OrElse .NotFound OrElse .AlreadyDeleted Then
                        '204 - deleted, not found or already deleted
                        DbMainModDashboard.myRefreshPersonalDashboardPanel0(mainform, sEntryID)
                    End If
                End With
            End If
        End If

PROC_EXIT:

        On Error Resume Next

        ' Unlike DeleteSelectedContactNew, these record deletes have no bDoMsg switch and always
        ' show a non-blank error.
        If Not String.IsNullOrWhiteSpace(sErrDesc) Then
            MAIN1.oaMsgBox(mainform, sErrDesc, "")
        End If
        gBusyOff(bBusyOn)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Exit Sub

PROC_ERR:

        sErrDesc = "Unable to delete the address. " & Err.Description
        iRetc = -12
        Resume PROC_EXIT

    End Sub

    ''' <summary>
    ''' Follows the same flow as DeleteAddressNew, for a phone record; only the prompt, the request
    ''' and client types, and the error texts differ.
    ''' </summary>
    Public Sub DeletePhoneNew(mainform As DbmainFrm, sEntryID As String, sDataID As String)
        On Error GoTo PROC_ERR

        Dim iRetc As Integer = 0
        Dim sErrDesc As String = ""
        Dim bReallyDo As Boolean

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim bBusyOn As Boolean = MAIN1.gbBusyOn

        bReallyDo = MAIN1.oaMsgBoxYesNo(mainform, "Are you sure you want to DELETE the selected Phone Number?", "", True, False)
        If Not bReallyDo Then
            iRetc = -1
        End If

        If iRetc = ERR_NONE Then
            Dim req As New DorvaZa.Contact.DeletePhoneRequest With {
                .aid = ApiCredentials.gApiAid,
                .sid = ApiCredentials.gApiSid,
                .tzid = TimeZoneInfo.Local.Id,
                .EntryID = sEntryID,
                .RecordID = sDataID
            }
            Dim client As New OaApiClient.Contact.DeletePhone(ApiHttpClient.gApiHttpClient)
            If client.DoAction(req) <> ERR_NONE Then
                sErrDesc = client.HttpError.Message
                iRetc = -1001
            Else
                With client.ResultObject
                    If .PermissionDenied AndAlso Not .NotFound AndAlso Not .AlreadyDeleted Then
                        sErrDesc = "You do not have permission to delete the item."
                        iRetc = -199
                    ElseIf .IsDeleted OrElse .NotFound OrElse .AlreadyDeleted Then
                        '204 - deleted, not found or already deleted
                        DbMainModDashboard.myRefreshPersonalDashboardPanel0(mainform, sEntryID)
                    End If
                End With
            End If
        End If

PROC_EXIT:
        On Error Resume Next

        If Not String.IsNullOrWhiteSpace(sErrDesc) Then
            MAIN1.oaMsgBox(mainform, sErrDesc, "")
        End If
        gBusyOff(bBusyOn)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Exit Sub

PROC_ERR:

        sErrDesc = "Unable to delete the Phone. " & Err.Description
        iRetc = -12
        Resume PROC_EXIT
    End Sub

    ''' <summary>
    ''' Follows the same flow as DeleteAddressNew, for an e-mail record, with its own prompt,
    ''' request and client types, and error texts.
    ''' </summary>
    Public Sub DeleteEmailNew(mainform As DbmainFrm, sEntryID As String, sDataID As String)

        On Error GoTo PROC_ERR

        Dim iRetc As Integer = 0
        Dim sErrDesc As String = ""
        Dim bReallyDo As Boolean

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim bBusyOn As Boolean = MAIN1.gbBusyOn

        bReallyDo = MAIN1.oaMsgBoxYesNo(mainform, "Are you sure you want to DELETE the selected Email?", "", True, False)
        If Not bReallyDo Then
            iRetc = -1
        End If

        If iRetc = ERR_NONE Then
            Dim req As New DorvaZa.Contact.DeleteEmailRequest With {
                .aid = ApiCredentials.gApiAid,
                .sid = ApiCredentials.gApiSid,
                .tzid = TimeZoneInfo.Local.Id,
                .EntryID = sEntryID,
                .RecordID = sDataID
            }
            Dim client As New OaApiClient.Contact.DeleteEmail(ApiHttpClient.gApiHttpClient)
            If client.DoAction(req) <> ERR_NONE Then
                sErrDesc = client.HttpError.Message
                iRetc = -1001
            Else
                With client.ResultObject
                    If .PermissionDenied AndAlso Not .NotFound AndAlso Not .AlreadyDeleted Then
                        sErrDesc = "You do not have permission to delete the item."
                        iRetc = -199
                    ElseIf .IsDeleted OrElse .NotFound OrElse .AlreadyDeleted Then
                        '204 - deleted, not found or already deleted
                        DbMainModDashboard.myRefreshPersonalDashboardPanel0(mainform, sEntryID)
                    End If
                End With
            End If
        End If

PROC_EXIT:
        On Error Resume Next

        If Not String.IsNullOrWhiteSpace(sErrDesc) Then
            MAIN1.oaMsgBox(mainform, sErrDesc, "")
        End If
        gBusyOff(bBusyOn)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Exit Sub

PROC_ERR:

        sErrDesc = "Unable to delete the Email. " & Err.Description
        iRetc = -12
        Resume PROC_EXIT

    End Sub

    ''' <summary>
    ''' Follows the same flow as DeleteAddressNew, for a web record, with its own prompt, request
    ''' and client types, and error texts.
    ''' </summary>
    Public Sub DeleteWebNew(mainform As DbmainFrm, sEntryID As String, sDataID As String)

        On Error GoTo PROC_ERR

        Dim iRetc As Integer = 0
        Dim sErrDesc As String = ""
        Dim bReallyDo As Boolean

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim bBusyOn As Boolean = MAIN1.gbBusyOn

        bReallyDo = MAIN1.oaMsgBoxYesNo(mainform, "Are you sure you want to DELETE the selected Website?", "", True, False)
        If Not bReallyDo Then
            iRetc = -1
        End If

        If iRetc = ERR_NONE Then
            Dim req As New DorvaZa.Contact.DeleteWebRequest With {
                .aid = ApiCredentials.gApiAid,
                .sid = ApiCredentials.gApiSid,
                .tzid = TimeZoneInfo.Local.Id,
                .EntryID = sEntryID,
                .RecordID = sDataID
            }
            Dim client As New OaApiClient.Contact.DeleteWeb(ApiHttpClient.gApiHttpClient)
            If client.DoAction(req) <> ERR_NONE Then
                sErrDesc = client.HttpError.Message
                iRetc = -1001
            Else
                With client.ResultObject
                    If .PermissionDenied AndAlso Not .NotFound AndAlso Not .AlreadyDeleted Then
                        sErrDesc = "You do not have permission to delete the item."
                        iRetc = -199
                    ElseIf .IsDeleted OrElse .NotFound OrElse .AlreadyDeleted Then
                        '204 - deleted, not found or already deleted
                        DbMainModDashboard.myRefreshPersonalDashboardPanel0(mainform, sEntryID)
                    End If
                End With
            End If
        End If

PROC_EXIT:
        On Error Resume Next

        If Not String.IsNullOrWhiteSpace(sErrDesc) Then
            MAIN1.oaMsgBox(mainform, sErrDesc, "")
        End If
        gBusyOff(bBusyOn)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Exit Sub

PROC_ERR:

        sErrDesc = "Unable to delete the Web. " & Err.Description
        iRetc = -12
        Resume PROC_EXIT
    End Sub


End Module
End Namespace
