' Merges two checked contacts from the search results. MergeTwoContactsNet checks the merge right
' and requires exactly two checked rows. It orders the rows by their position in the list and
' passes them to DoMergeTwoContacts. DoMergeTwoContacts lets a helper choose which contact to
' keep, then runs a server-side merge test and, only if that passes, the merge itself. It returns
' the kept entry ID, or Nothing when nothing was merged. On success the deleted entry is removed
' from every result list, the checks are cleared, and the list moves to the kept contact.
Imports OaApiClient
Imports DorvaZa
Namespace QUAVABEX
Friend Module DbMainModDupMergeNet
    Public Sub MergeTwoContactsNet(
        ByVal mainform As DbmainFrm
        )
        Try
            ' The main form stays disabled for the whole operation. Finally re-enables it even
            ' when a merge step throws.
            mainform.Enabled = False
            Dim cntSelected As Integer = mainform.SRDisplay.CheckedCount(AccPBSRDisplay.SearchResultIndex_Enum.Current)
            If Not gPBUserRights.DupMerge_Contact Then
                modMsgBox.ShowMsgBoxSmall(mainform, "You do not have the right to merge contacts.",
                    "Contact Merge", False, False)
            ElseIf cntSelected <> 2 Then
                modMsgBox.ShowMsgBoxSmall(mainform, Environment.NewLine _
                    & "For Contact Merging, you must check exactly two contacts.",
                    "Contact Merge", False, False)
            Else
                Dim eid1 As String = mainform.SRDisplay.CheckedEntryID(0, AccPBSRDisplay.SearchResultIndex_Enum.Current)
                Dim eid2 As String = mainform.SRDisplay.CheckedEntryID(1, AccPBSRDisplay.SearchResultIndex_Enum.Current)

                'sort so that leftmost (oldest)is on top
                If mainform.SRDisplay.EntryIDIndex(eid1, AccPBSRDisplay.SearchResultIndex_Enum.Current) > mainform.SRDisplay.EntryIDIndex(eid2, AccPBSRDisplay.SearchResultIndex_Enum.Current) Then
                    Dim eid3 = eid1
                    eid1 = eid2
                    eid2 = eid3
                End If

                Dim sRemain As String = DoMergeTwoContacts(mainform, eid1, eid2)
                If sRemain IsNot Nothing Then
                    Dim eid_del As String
                    ' The server chooses which ID survives. Whichever of eid1 and eid2 is not
                    ' sRemain is the one removed from the lists.
                    If sRemain = eid2 Then
                        eid_del = eid1
                    Else
                        eid_del = eid2
                    End If
                    mainform.SRDisplay.RemoveEntryByEntryIDAll(eid_del, True)
                    mainform.SRDisplay.ClearAllChecked(AccPBSRDisplay.SearchResultIndex_Enum.Current)
                    ' The checks are cleared before moving, so the kept contact is left selected
                    ' and no longer checked.
                    mainform.SRDisplay.MoveTo(mainform.SRDisplay.EntryIDIndex(sRemain, AccPBSRDisplay.SearchResultIndex_Enum.Current))
                    DbMainModDashboard.RefreshPersonalDashboard(mainform, sRemain)
                End If
            End If
        Catch ex As Exception
            oaMsgBox(mainform, "Error during merge: " & Environment.NewLine & ex.ToString, "")
        Finally
            Cursor.Current = Cursors.Default
            mainform.Enabled = True
        End Try

    End Sub
    ''' <summary>
    ''' Returns the kept entry ID, or Nothing when the user declines, the test fails or the merge
    ''' reports a failure. Helper errors and HTTP errors are thrown as exceptions for the caller's
    ''' Catch, which also restores the cursor.
    ''' </summary>
    Private Function DoMergeTwoContacts(ByVal mainform As DbmainFrm,
        ByVal eid1 As String, ByVal eid2 As String
        ) As String
        Dim sKeep As String = Nothing
        Cursor.Current = Cursors.WaitCursor

        Dim helper As New MergeTwoContactsHelper()
        Dim iError As Integer = helper.SelectContact(mainform, eid1, eid2)
        If iError <> 0 Then
            Throw New Exception(helper.ErrorDescription)
        End If

        Dim bDoMerge As Boolean = helper.DoMerge
        If bDoMerge Then
            'Test if the Contacts can be combined. If not, Print a List of Reasons in a MessageBox 
            'and Exit Sub. If yes, a MessageBox with "A and B will be merged" 
            '-> Goto Mergemode; B has to be deleted.
            Cursor.Current = Cursors.WaitCursor
            ' The test request carries the same session credentials, local time zone and
            ' keep/delete IDs as the merge request below.
            Dim mergeSummary As New DorvaZa.ContactDup.MergeTestRequest
            mergeSummary.aid = ApiCredentials.gApiAid
            mergeSummary.sid = ApiCredentials.gApiSid
            mergeSummary.tzid = TimeZoneInfo.Local.Id
            mergeSummary.KeepEntryID = helper.KeepEntryID
            mergeSummary.DeleteEntryID = helper.DeleteEntryID
            Dim api1 As New OaApiClient.ContactDup.MergeTest(ApiHttpClient.gApiHttpClient)
            Dim iErrorCode = api1.DoAction(mergeSummary)
            If iErrorCode <> 0 Then
                Throw New Exception(api1.HttpError.Message)
            End If
            Dim mergeResult As DorvaZa.ContactDup.MergeTestResult = api1.ResultObject
            Dim bTestPassed As Boolean = mergeResult.AllTestsPassed
            ' The failed rules from the server are shown verbatim, and the merge request is never
            ' sent.
            If Not bTestPassed Then
                modMsgBox.ShowMsgBoxSmall(mainform, Environment.NewLine _
                    & "The selected contacts can't be merged:" & Environment.NewLine & Environment.NewLine _
                    & mergeResult.FailedRules,
                    "Contact Merge", False, False)
            End If

            If bTestPassed Then
                Dim merge As New DorvaZa.ContactDup.MergeRequest
                merge.aid = ApiCredentials.gApiAid
                merge.sid = ApiCredentials.gApiSid
                merge.tzid = TimeZoneInfo.Local.Id
                merge.KeepEntryID = helper.KeepEntryID
                merge.DeleteEntryID = helper.DeleteEntryID
                ' When the contact-log feature is disabled, the server is told to skip merging
                ' logs.
                merge.SkipLogMerge = AccLogin4.gFeatureStatus.IsDisableContactLog
                Dim api2 As New OaApiClient.ContactDup.Merge(ApiHttpClient.gApiHttpClient)
                iErrorCode = api2.DoAction(merge)
                If iErrorCode <> 0 Then
                    Throw New Exception(api2.HttpError.Message)
                End If
                Dim mergeResult2 As DorvaZa.ContactDup.MergeResult = api2.ResultObject

                ' A merge that reports TestFailed leaves sKeep as Nothing, so the caller changes
                ' nothing in the result list.
                If mergeResult2.TestFailed = True Then
                    modMsgBox.ShowMsgBoxSmall(mainform, Environment.NewLine _
                    & "The selected contacts failed to merge.",
                    "Contact Merge", False, False)
                Else
                    sKeep = mergeResult2.KeepEntryID
                End If
            End If
        End If
        Cursor.Current = Cursors.Default
        Return sKeep
    End Function

End Module
End Namespace
