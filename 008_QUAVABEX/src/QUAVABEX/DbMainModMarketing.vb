' Handles marketing actions started from the main form: editing a contact's website links, adding
' and deleting referral links, opening web pages for lead alerts and sent emails, listing bounce
' details, and adding or removing the current search result's contacts in a website folder. Most
' methods hand the work to a helper or API wrapper, show any error text themselves, and return 0
' on success or a negative code. After a successful change, the dashboard is reloaded or
' refreshed. The add and remove folder methods share one sequence: parse the folder type from the
' activity string, confirm edit access to the website, collect the contacts with
' DbMainModFolders.GetFolderContacts, call the link API, then update the display and the status
' bar.
Imports DorvaZa

Imports QUAVABEX

Imports QUAVABEX.winformMarketing


Namespace QUAVABEX
Module DbMainModMarketing 'Email Marketing

#Region "Edit Website Contact Links"

    ''' <summary>
    ''' Edits links for the active contact, with the website currently selected in the combo as the
    ''' default and website selection shown. With On Error, any runtime error resumes at FinishUp,
    ''' so the busy state and cursor are reset on every path.
    ''' </summary>
    Public Sub myEditWebsiteContactLinks_default(ByVal mainform As DbmainFrm)
        On Error GoTo ErrorHandler

        Dim sMsg As String = ""
        Dim sEntryID As String = ""

        Dim bBusyPrev As Boolean = gbBusyOn()
        Dim bProceed As Boolean = True

        'Gather info
        sMsg = ""

        'Entry ID
        If bProceed Then
            sEntryID = mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current)
            ' Without an entry ID that passes the "B" format check, nothing is opened and only the
            ' message is shown.
            If Not AccGuidHelper.IsValidGuid(sEntryID, "B") Then
                bProceed = False
                sMsg = "You must select a contact."
            End If
        End If


        'Process
        If bProceed Then
            Dim sWebsiteID As String = ""
            If mainform.cboWebsites.SelectedItem IsNot Nothing Then
                sWebsiteID = CType(mainform.cboWebsites.SelectedItem, AccListBoxItem).ItemKey
            End If

            ' The return code is ignored here because the called function already shows its own
            ' errors.
            myEditWebsiteContactLinks(mainform, sEntryID, sWebsiteID, True)
        End If


FinishUp:
        'Finish up
        On Error Resume Next
        If sMsg.Length > 0 Then
            oaMsgBox(mainform, sMsg, "")
        End If
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
        gBusyOff(bBusyPrev)
        Exit Sub

ErrorHandler:
        ' Resume clears the pending error and goes on at the cleanup, so an error's details are
        ' never shown to the user.
        Resume FinishUp
    End Sub

    ''' <summary>
    ''' Returns the helper's code, or -211 on an exception. Any result other than 0 is shown from
    ''' Finally when it has text. On success, the dashboard data is reloaded even if no link
    ''' changed, unlike the referral methods, which first check IsReferralLinkChanged.
    ''' </summary>
    Public Function myEditWebsiteContactLinks(ByVal mainform As DbmainFrm, ByVal sEntryID As String, ByVal sDefaultWebsiteID As String, ByVal bShowWebsiteSelection As Boolean) As Integer
        Dim iReturn As Integer
        Dim sMsg As String = ""

        Try
            Dim apiWrapper As New winformMarketingWebsiteHelperApi()
            iReturn = apiWrapper.EditWebsiteContactLinks(mainform, sEntryID, sDefaultWebsiteID, bShowWebsiteSelection)

            If iReturn <> 0 Then
                sMsg = apiWrapper.ErrorDescription
            End If

            If iReturn = 0 Then
                DbMainModDashboard.Dashboard_LoadData(mainform, False, True, False, "")
            End If

        Catch ex As Exception
            iReturn = -211
            sMsg = ex.ToString()
            GoTo InnerExit
        Finally
            If iReturn <> 0 Then
                If Not String.IsNullOrWhiteSpace(sMsg) Then
                    oaMsgBox(mainform, sMsg, "")
                End If
            End If
        End Try
InnerExit:
        Return iReturn
    End Function


#End Region 'Edit Website Contact Links

#Region "Referral Links"

    ''' <summary>
    ''' The dashboard is reloaded only when the helper reports that the referral link changed, so a
    ''' cancelled dialog causes no reload. Returns the helper's code, or -211 on an exception.
    ''' </summary>
    Public Function myNewReferralLink(ByVal mainform As DbmainFrm, ByVal sEntryID As String) As Integer
        Dim iReturn As Integer
        Dim sMsg As String = ""
        Try
            Dim myWrapper As New winformReferralHelper()
            iReturn = myWrapper.NewReferralLink(mainform, sEntryID)
            If iReturn <> 0 Then
                sMsg = myWrapper.ErrorDescription
            End If
            If iReturn = 0 Then
                If myWrapper.IsReferralLinkChanged Then
                    DbMainModDashboard.Dashboard_LoadData(mainform, False, True, False, "")
                End If
            End If
        Catch ex As Exception
            iReturn = -211
            sMsg = ex.ToString()
            GoTo InnerExit
        Finally
            If iReturn <> 0 Then
                If Not String.IsNullOrWhiteSpace(sMsg) Then
                    oaMsgBox(mainform, sMsg, "")
                End If
            End If
        End Try

InnerExit:
        Return iReturn
    End Function

    ''' <summary>
    ''' Deletes the referral link with the given ID. It uses the same error handling and the same
    ''' change-based dashboard reload as myNewReferralLink.
    ''' </summary>
    Public Function myDeleteReferralLink(ByVal mainform As DbmainFrm, ByVal sID As String) As Integer
        Dim iReturn As Integer
        Dim sMsg As String = ""
        Try
            Dim myWrapper As New winformReferralHelper()
            iReturn = myWrapper.DeleteReferralLink(mainform, sID)
            If iReturn <> 0 Then
                sMsg = myWrapper.ErrorDescription
            End If
            If iReturn = 0 Then
                If myWrapper.IsReferralLinkChanged Then
                    DbMainModDashboard.Dashboard_LoadData(mainform, False, True, False, "")
                End If
            End If
        Catch ex As Exception
            iReturn = -211
            sMsg = ex.ToString()
            GoTo InnerExit
        Finally
            If iReturn <> 0 Then
                If Not String.IsNullOrWhiteSpace(sMsg) Then
                    oaMsgBox(mainform, sMsg, "")
                End If
            End If
        End Try

InnerExit:
        Return iReturn
    End Function


#End Region 'Referral Links

#Region "OA Mobile"
    ''' <summary>
    ''' Opens the lead-alert page in the default browser only after the user confirms in an
    ''' OK/Cancel box. Any exception from starting the process is shown as text.
    ''' </summary>
    Public Sub myAlertConsole_oamobile(ByVal mainform As DbmainFrm)
        Try
            If ShowMsgBoxOkCancelSmall(mainform, Environment.NewLine & "You will be redirected to OA Mobile for viewing your lead alerts.", Nothing, False, False, False) Then
                Process.Start("https://app.mobileportal.example/LeadAlert/Index/")
            End If
        Catch ex As Exception
            oaMsgBox(mainform, ex.ToString(), "")
        End Try
    End Sub

    Public Sub myViewSentEmail(ByVal mainform As DbmainFrm, ByVal sSentEmailID As String)
        Try
            If ShowMsgBoxOkCancelSmall(mainform, Environment.NewLine & "You will be redirected to OA Mobile for viewing the email.", Nothing, False, False, False) Then
                ' The sent-email ID is converted to format "N" with
                ' AccGuidHelper.ConvertGuidFormat before it is appended to the page path.
                Process.Start("https://app.mobileportal.example/Contact/ViewEmailPage/" & AccGuidHelper.ConvertGuidFormat(sSentEmailID, "N"))
            End If
        Catch ex As Exception
            oaMsgBox(mainform, ex.ToString(), "")
        End Try
    End Sub


#End Region 'OA Mobile

#Region "Bounced Emails"

    ''' <summary>
    ''' Shows the bounce history of one sent email in a single message box. Each bounce adds two
    ''' lines: its local time, then its error text. A Nothing or empty list shows nothing. Any
    ''' exception is swallowed, so this method never reports a failure.
    ''' </summary>
    Public Sub myShowBouncedEmailDetail(ByVal mainform As DbmainFrm, ByVal sSentEmailID As String)
        Try
            Dim tblist As System.Collections.Generic.List(Of DorvaZa.EBounce.ListItem)
            Dim sErrMsg As String = Nothing
            tblist = ApiEBounce.GetBounceList(sSentEmailID, sErrMsg)
            If Not tblist Is Nothing Then
                If tblist.Count > 0 Then
                    Dim sMsg As String = ""
                    For Each item As DorvaZa.EBounce.ListItem In tblist
                        Dim dtLocalTime As DateTime = item.BounceUTCDate
                        ' ToLocalTime treats a value whose Kind is Unspecified as UTC and returns
                        ' a Local value unchanged.
                        dtLocalTime = dtLocalTime.ToLocalTime
                        sMsg &= dtLocalTime.ToString() & Environment.NewLine &
                                item.ErrorMessage & Environment.NewLine
                    Next
                    If sMsg.Length > 0 Then
                        ShowMsgBox(mainform, sMsg, "Bounced Email Details", False, False)
                    End If
                End If
            End If
        Catch
            'do nothing if the bounce api code could not be loaded....
        End Try

    End Sub

#End Region 'Bounced Emails

#Region "Remove from Folder"

    ''' <summary>
    ''' Removes contacts from the website folder that the current search result is searching on. It
    ''' needs a non-blank activity and a website ID that is a valid, non-null GUID; otherwise it
    ''' says why it cannot proceed. Because of On Error Resume Next, any failure still reaches the
    ''' final lines, which restore the busy state and cursor and move focus to the result panel.
    ''' </summary>
    Public Sub myWebsiteRemoveContact(ByVal mainform As DbmainFrm)
        On Error Resume Next

        Cursor.Current = Windows.Forms.Cursors.WaitCursor

        Dim bBusyPrev As Boolean = gbBusyOn()

        Dim sWebsiteID As String = ""
        Dim sWebsiteActivity As String = ""
        Dim sWebsiteFolderName As String = ""

        sWebsiteID = mainform.SRDisplay.SearchOnWebsiteID
        sWebsiteActivity = mainform.SRDisplay.SearchOnWebsiteActivity
        sWebsiteFolderName = mainform.SRDisplay.SearchOnWebsiteName

        If Not String.IsNullOrWhiteSpace(sWebsiteActivity) AndAlso AccGuidHelper.IsValidGuidAndNotNullGuid(sWebsiteID, "B") Then
            myRemoveSRFromWebsite(mainform, sWebsiteID, sWebsiteActivity, sWebsiteFolderName, True)
        Else
            ' The message tells apart an empty result and a result that is not a website-folder
            ' search.
            If mainform.SRDisplay.ContactCount(AccPBSRDisplay.SearchResultIndex_Enum.Current) = 0 Then
                oaMsgBox(mainform, "The Current Search Result is empty.", "")
            Else
                oaMsgBox(mainform, "The Current Search Result does not list contacts in a specific website folder.", "")
            End If
        End If

        mainform.ActiveControl = mainform.panelSR

        gBusyOff(bBusyPrev)
        Cursor.Current = Windows.Forms.Cursors.Default
    End Sub


    ''' <summary>
    ''' Returns 0 with no work when the result has no contacts. Returns -188 or -199 for a bad
    ''' activity string, -101 when the website list or delete call returns Nothing, -332 without
    ''' folder access, -102 when deletion is denied, a GetFolderContacts code, or -213 on an
    ''' exception.
    ''' </summary>
    Private Function myRemoveSRFromWebsite(ByVal mainform As DbmainFrm, ByVal sWebsiteID As String, ByVal sWebsiteActivity As String, ByVal sWebsiteFolderName As String, Optional ByVal bVerifyFirst As Boolean = False) As Integer
        Dim iReturn As Integer
        Dim sMsg As String = ""

        Try
            Dim iFolderType As DorvaZa.Constants.EmWebsiteContactLink.FolderType_Enum = 0

            If mainform.SRDisplay.ContactCount(AccPBSRDisplay.SearchResultIndex_Enum.Current) <= 0 Then
                'No contacts in search result
                Return 0 'nothing to do
            End If

            'Get the folder type from the website activity
            If iReturn = 0 Then
                ' The activity must start with "WC", and the rest is cast to FolderType_Enum. For
                ' example, "WC3" gives Substring(2) = "3" and then value 3. "WC0" gives -199. A
                ' non-numeric remainder makes the cast throw, which the Catch turns into -213.
                If sWebsiteActivity.StartsWith("WC") Then
                    iFolderType = CType(sWebsiteActivity.Substring("WC".Length), DorvaZa.Constants.EmWebsiteContactLink.FolderType_Enum)
                    If iFolderType = 0 Then
                        iReturn = -199
                        sMsg = "WebsiteActivty not set"
                    End If
                Else
                    iReturn = -188
                    sMsg = "Invalid WebsiteActivty: " & sWebsiteActivity
                End If

            End If

            'verify user rights, get list of contacts to be added/removed
            Dim iRecordCount As Integer = 0
            Dim sEntryIDList() As String = Nothing

            If iReturn = 0 Then
                ' The website must appear in the list of websites whose folder contacts the user
                ' may edit. If the list comes back Nothing, sMsg keeps whatever text the API call
                ' put there.
                Dim listWebsites As System.Collections.Generic.List(Of DorvaZa.EWebsite.ListItem) =
                        ApiEWebsiteList.GetWebsiteListAccessEditFolderContactsAsList(sMsg)

                If listWebsites Is Nothing Then
                    iReturn = -101
                Else
                    If Not ApiEWebsiteList.IsWebsiteIDFound(listWebsites, sWebsiteID) Then
                        iReturn = -332
                        sMsg = "You do not have permission to add or remove contacts in " & sWebsiteFolderName
                    End If
                End If
            End If

            If iReturn = 0 Then
                'Returns the contact selection
                iReturn = DbMainModFolders.GetFolderContacts(mainform,
                                                             iRecordCount,
                                                             sEntryIDList,
                                                             True,
                                                             sWebsiteFolderName,
                                                             bVerifyFirst)
            End If

            'Do the work of removing the contacts from the website folder
            If iReturn = 0 Then
                ' With zero contacts selected, the delete call and all later steps are skipped,
                ' and the result stays 0.
                If iRecordCount > 0 Then
                    Dim deleteResult As DorvaZa.ContactWebsiteLink.DeleteListResult =
                        ApiContactWebsiteLink.DeleteLinks(sWebsiteID, iFolderType, sEntryIDList.ToList(), sMsg)
                    If deleteResult Is Nothing Then
                        iReturn = -101
                    ElseIf deleteResult.PermissionDenied Then
                        iReturn = -102
                        sMsg = "Permission denied"
                    End If
                End If
            End If

            If iReturn = 0 Then
                'Remove the contact from the search result currently being displayed, if it the same as the one removed from a folder
                Dim srSearchResult As AccPBSearchResult = mainform.SRDisplay.CurrentSearchResult
                Dim bAnyFound As Boolean = False
                ' Removed entries are also dropped from the displayed result, but only when it is
                ' the same website and activity search. Or, rather than OrElse, makes
                ' RemoveEntryByEntryID run for every ID even after the first hit.
                If srSearchResult.IsSearchOnWebsite AndAlso srSearchResult.SearchOnWebsiteID = sWebsiteID AndAlso
                    srSearchResult.SearchOnWebsiteActivity = sWebsiteActivity Then

                    For i As Integer = 0 To iRecordCount - 1
                        bAnyFound = bAnyFound Or srSearchResult.RemoveEntryByEntryID(sEntryIDList(i))
                    Next

                    If bAnyFound Then
                        ' The display is redrawn only when at least one entry was actually removed
                        ' from it.
                        mainform.SRDisplay.DrawDisplay(-1)
                    End If
                End If
            End If

            If iReturn = 0 Then
                If iRecordCount > 0 Then
                    'Update the dashboard, in case the current record was deleted from the list
                    Dim sEntryID As String = mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current)

                    Dim sEntryIDFound As String = ""
                    ' The personal dashboard is refreshed only when the active contact was among
                    ' those removed.
                    For i As Integer = 0 To iRecordCount - 1
                        If sEntryID = sEntryIDList(i) Then
                            sEntryIDFound = sEntryID
                            Exit For
                        End If
                    Next
                    If sEntryIDFound.Length > 0 Then
                        DbMainModDashboard.RefreshPersonalDashboard(mainform, "")
                    End If
                End If
            End If

            If iReturn = 0 Then
                If iRecordCount > 0 Then
                    Dim sContactText As String = ""
                    ' The status text adds an "s" for more than one contact. For example, 1 gives
                    ' "1 Contact removed from X" and 3 gives "3 Contacts removed from X".
                    If iRecordCount > 1 Then
                        sContactText = "s"
                    End If
                    mainform.SetStatusBar(iRecordCount.ToString() + " Contact" + sContactText + " removed from " + sWebsiteFolderName, 4)
                End If
            End If

        Catch ex As Exception
            iReturn = -213
            sMsg = "Error in myRemoveSRFromFolderOrList: " & ex.ToString()
            GoTo InnerExit
        Finally
            ' Finally shows any collected message, whether it is a validation, API or exception
            ' message. On the early Return 0, sMsg is empty, so nothing appears.
            If sMsg.Length > 0 Then
                oaMsgBox(mainform, sMsg, "")
            End If
        End Try

InnerExit:
        Return iReturn
    End Function


#End Region 'Remove from Folder

#Region "Add Current Search Result to Folder"

    ''' <summary>
    ''' Add Search Results (Search Result) to Folder
    ''' </summary>
    Public Function myAddSRToWebsiteFolder(ByVal mainform As DbmainFrm, ByVal sWebsiteID As String, ByVal sWebsiteActivity As String, ByVal sWebsiteFolderName As String, Optional ByVal bVerifyFirst As Boolean = False) As Integer
        ' Mirrors myRemoveSRFromWebsite, but calls AddLinks, passes False to GetFolderContacts,
        ' and leaves the displayed search result unchanged, since adding removes no rows from it.
        ' It returns the same codes.
        Dim iReturn As Integer
        Dim sMsg As String = ""

        Try
            Dim iFolderType As DorvaZa.Constants.EmWebsiteContactLink.FolderType_Enum = 0

            If mainform.SRDisplay.ContactCount(AccPBSRDisplay.SearchResultIndex_Enum.Current) <= 0 Then
                'No contacts in search result
                Return 0 'nothing to do
            End If

            'Get the folder type from the website activity
            If iReturn = 0 Then
                ' The same parsing rule as the removal path applies: "WC" followed by a number,
                ' where 0 is rejected with -199 and a non-numeric remainder ends in -213.
                If sWebsiteActivity.StartsWith("WC") Then
                    iFolderType = CType(sWebsiteActivity.Substring("WC".Length), DorvaZa.Constants.EmWebsiteContactLink.FolderType_Enum)
                    If iFolderType = 0 Then
                        iReturn = -199
                        sMsg = "WebsiteActivty not set"
                    End If
                Else
                    iReturn = -188
                    sMsg = "Invalid WebsiteActivty: " & sWebsiteActivity
                End If

            End If

            'verify user rights, get list of contacts to be added/removed
            Dim iRecordCount As Integer = 0
            Dim sEntryIDList() As String = Nothing

            If iReturn = 0 Then
                Dim listWebsites As System.Collections.Generic.List(Of DorvaZa.EWebsite.ListItem) =
                        ApiEWebsiteList.GetWebsiteListAccessEditFolderContactsAsList(sMsg)

                If listWebsites Is Nothing Then
                    iReturn = -101
                Else
                    If Not ApiEWebsiteList.IsWebsiteIDFound(listWebsites, sWebsiteID) Then
                        iReturn = -332
                        sMsg = "You do not have permission to add or remove contacts in " & sWebsiteFolderName
                    End If
                End If
            End If

            If iReturn = 0 Then
                'Returns the contact selection
                iReturn = DbMainModFolders.GetFolderContacts(mainform,
                                                             iRecordCount,
                                                             sEntryIDList,
                                                             False,
                                                             sWebsiteFolderName,
                                                             bVerifyFirst)
            End If

            'Do the work of adding the contacts to the website folder
            If iReturn = 0 Then
                If iRecordCount > 0 Then
                    ' A Nothing result means the call failed, and sMsg keeps whatever text the API
                    ' call put there. PermissionDenied replaces that text with a fixed message.
                    Dim addListResult As DorvaZa.ContactWebsiteLink.AddListResult =
                        ApiContactWebsiteLink.AddLinks(sWebsiteID, iFolderType, sEntryIDList.ToList(), sMsg)
                    If addListResult Is Nothing Then
                        iReturn = -101
                    ElseIf addListResult.PermissionDenied Then
                        iReturn = -102
                        sMsg = "Permission denied"
                    End If
                End If
            End If

            If iReturn = 0 Then
                If iRecordCount > 0 Then
                    'Update the dashboard, in case the current record was added to the list
                    Dim sEntryID As String = mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current)
                    Dim sEntryIDFound As String = ""
                    For i As Integer = 0 To iRecordCount - 1
                        If sEntryID = sEntryIDList(i) Then
                            sEntryIDFound = sEntryID
                            Exit For
                        End If
                    Next
                    ' A refresh is needed only when the active contact was among those added, so
                    ' that its dashboard shows the new folder link.
                    If sEntryIDFound.Length > 0 Then
                        DbMainModDashboard.RefreshPersonalDashboard(mainform, "")
                    End If
                End If
            End If

            If iReturn = 0 AndAlso iRecordCount > 0 Then
                Dim sContactText As String
                ' The status text is built from the count. For example, 1 gives "1 Contact added
                ' to X" and 5 gives "5 Contacts added to X".
                If iRecordCount = 1 Then
                    sContactText = "1 Contact"
                Else
                    sContactText = iRecordCount.ToString() + " Contacts"
                End If
                mainform.SetStatusBar(sContactText + " added to " + sWebsiteFolderName, 4)

            End If

        Catch ex As Exception
            iReturn = -213
            sMsg = "Error in myAddSRToWebsiteFolder: " & ex.ToString()
            GoTo InnerExit
        Finally
            ' Shows any validation, API or exception message. The early Return 0 path leaves sMsg
            ' empty.
            If sMsg.Length > 0 Then
                oaMsgBox(mainform, sMsg, "")
            End If
        End Try

InnerExit:
        Return iReturn
    End Function

#End Region 'Add Current Search Result to Folder


End Module
End Namespace
