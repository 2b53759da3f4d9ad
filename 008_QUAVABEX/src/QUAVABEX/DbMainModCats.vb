' Handles the main form's category actions: changing the active contact's category links through a
' remote API, switching the category tree between checkbox and plain mode, reloading the category
' cache and tree, and opening dialogs that modify, undelete or save search results to categories.
' ContactAddToCatsNet runs in stages that each proceed only while nApiReturn is still 0, so the
' first failure skips the remaining stages and its message is shown once at the end. The other
' routines run under On Error Resume Next, so a failing statement is skipped and the routine
' continues. Routines that call gbBusyOn pass its return value back to gBusyOff when they finish.
Namespace QUAVABEX
Module DbMainModCats

    ''' <summary>
    ''' Error codes used below: -110 means no valid contact was selected, -101 means a failed call
    ''' or an exception, and -102 means permission was denied; any non-empty sApiErrorMessage is
    ''' shown after the Try block.
    ''' </summary>
    Public Sub ContactAddToCatsNet(mainform As DbmainFrm)

        Dim nApiReturn As Integer
        Dim sApiErrorMessage As String = ""

        Dim changed As Boolean
        Dim bWasBusy As Boolean

        Dim req As DorvaZa.Contact.EditUpdateRequest
        Dim sContactEntryID As String
        Dim bSaveChanges As Boolean

        Dim cats As List(Of String)
        Dim origCheckedUniqueIDs As List(Of String)
        Dim checkedUniqueIDs As List(Of String)

        Dim addList As List(Of String)
        Dim deleteList As List(Of String)

        Dim res As DorvaZa.Contact.EditGetResult
        Dim nApiError As Integer

        ' The prior busy state is captured before the Try, and the Catch does not rethrow, so the
        ' gBusyOff call at the end restores it on every path.
        bWasBusy = MAIN1.gbBusyOn()

        Try

            ' If you don't define a specific contact (ie. the active contact), nothing will be shown ...
            '
            sContactEntryID = mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current)
            If Not AccGuidHelper.IsValidGuid(sContactEntryID, "B") Then ' If contact not specified, do nothing and return
                nApiReturn = -110
                sApiErrorMessage = "You must select a contact."
            End If

            ' First, get a list of all the categories this contact is already assigned
            '
            res = Nothing
            If nApiReturn = 0 Then
                ' If this returns Nothing, the code is -101 and the message is whatever the call
                ' left in sApiErrorMessage; an empty message means no box is shown.
                res = ApiContactItem.GetContactCatLinks(sContactEntryID, sApiErrorMessage, False)
                If res Is Nothing Then
                    nApiReturn = -101
                ElseIf res.PermissionDenied Then
                    nApiReturn = -102
                    sApiErrorMessage = "Permission denied"
                End If
            End If
            cats = Nothing ' original categories
            If nApiReturn = 0 Then
                ' When CatLinks is Nothing, the comparison yields Nothing, which If treats as
                ' False, so cats stays Nothing whether the list is missing or empty.
                If res.CatLinks?.Count > 0 Then
                    cats = New List(Of String)
                    For Each link In res.CatLinks
                        cats.Add(link.CatID)
                    Next link
                End If
            End If

            ' Show the dialog window to allow the user to select or unselect categories
            '
            origCheckedUniqueIDs = Nothing ' categories checked when the dialog opens
            checkedUniqueIDs = Nothing ' new categories
            If nApiReturn = 0 Then
                Using frmaddtocats As New frmAddToCatsNet2
                    With frmaddtocats
                        .SetupForm(ApiContactNameItem.FormatFirstLastOrCompany(res.Name), cats, mainform.CategoryCacheNet, True)
                        ' This is read after SetupForm but before ShowDialog, so it holds the
                        ' dialog's initial checks and serves as the baseline for the add/remove
                        ' diff below.
                        origCheckedUniqueIDs = .GetCheckedUniqueIDs()
                        Cursor.Current = Cursors.Default
                        .ShowDialog(mainform)
                        ' If the dialog is closed without saving, checkedUniqueIDs stays Nothing
                        ' and both lists stay empty, so no update request is sent.
                        bSaveChanges = .DoSave ' Was "Save" button Pressed?
                        If bSaveChanges Then
                            Cursor.Current = Cursors.WaitCursor
                            checkedUniqueIDs = .CheckedUniqueIDs
                        End If
                    End With
                End Using
            End If

            ' Based on selected categories, generate add list and remove list
            '
            addList = New List(Of String)
            deleteList = New List(Of String)
            If nApiReturn = 0 Then
                If bSaveChanges Then
                    ' Example: originally {A,B} and now {B,C} gives addList {C} and deleteList
                    ' {A}; if nothing was originally checked, every checked ID is added; if
                    ' nothing is checked now, every original ID is removed.
                    If checkedUniqueIDs?.Count > 0 Then
                        If origCheckedUniqueIDs?.Count > 0 Then
                            For Each uid As String In checkedUniqueIDs
                                If Not origCheckedUniqueIDs.Contains(uid) Then
                                    addList.Add(uid)
                                End If
                            Next uid
                            For Each uid As String In origCheckedUniqueIDs
                                If Not checkedUniqueIDs.Contains(uid) Then
                                    deleteList.Add(uid)
                                End If
                            Next uid
                        Else
                            addList.AddRange(checkedUniqueIDs)
                        End If
                    Else
                        If origCheckedUniqueIDs?.Count > 0 Then
                            deleteList.AddRange(origCheckedUniqueIDs)
                        End If
                    End If
                End If
            End If

            ' Update the contact's categories accordingly
            '
            If nApiReturn = 0 Then

                ' A request is sent only when there is something to add or remove; otherwise
                ' changed stays False and the dashboard is not reloaded.
                If (deleteList?.Count > 0) OrElse (addList?.Count > 0) Then

                    req = New DorvaZa.Contact.EditUpdateRequest
                    ' Session credentials come from shared globals, and the local machine's time
                    ' zone ID is sent with the request.
                    req.aid = ApiCredentials.gApiAid
                    req.sid = ApiCredentials.gApiSid
                    req.tzid = TimeZoneInfo.Local.Id

                    req.EntryID = sContactEntryID
                    req.CatLinksAdd = addList
                    req.CatLinksRemove = deleteList
                    req.UpdateCatLink = True

                    Dim client As New OaApiClient.Contact.EditUpdate(ApiHttpClient.gApiHttpClient)

                    nApiError = client.DoAction(req)

                    ' A nonzero return from DoAction is reported as -101 using the HTTP error's
                    ' message.
                    If nApiError <> 0 Then
                        nApiReturn = -101
                        sApiErrorMessage = client.HttpError.Message
                    Else
                        Dim result As DorvaZa.Contact.EditUpdateResult = client.ResultObject
                        If result.PermissionDenied Then
                            sApiErrorMessage = "Permission denied"
                            nApiReturn = -102
                        Else
                            ' changed comes only from the server's IsChanged flag and drives the
                            ' dashboard reload below.
                            changed = result.IsChanged

                        End If
                    End If

                End If

            End If

            ' Reload Dashboard Contacts With Cats
            '
            If nApiReturn = 0 Then
                If changed Then
                    ' The dashboard is reloaded only when panel 1 is showing categories.
                    If IsDashboardPanel1_Cats() Then
                        Dashboard_LoadData(mainform, False, True, False, "")
                    End If
                End If
            End If

        Catch ex As Exception
            nApiReturn = -101
            ' The full exception text, including the stack trace, becomes the message shown to the
            ' user.
            sApiErrorMessage = ex.ToString
        End Try

        If Not String.IsNullOrWhiteSpace(sApiErrorMessage) Then
            oaMsgBox(mainform, sApiErrorMessage, "")
        End If
        Cursor.Current = Cursors.Default
        MAIN1.gBusyOff(bWasBusy)

    End Sub

    ''' <summary>
    ''' Checkbox mode is on only when both AdvSearch and AdvMultiCats are set; dropCat is cleared
    ''' only when the mode actually flips, so calling this repeatedly with unchanged settings keeps
    ''' it intact.
    ''' </summary>
    Public Sub mySetupCats(mainform As DbmainFrm)

        On Error Resume Next

        If gPBUserSettings.AdvSearch AndAlso gPBUserSettings.AdvMultiCats Then
            If Not mainform.tvCat.CheckBoxes Then
                mainform.tvCat.CheckBoxes = True
                mainform.dropCat.Clear()
            End If
        Else
            If mainform.tvCat.CheckBoxes Then
                mainform.tvCat.CheckBoxes = False
                mainform.dropCat.Clear()
            End If
        End If

    End Sub

    Public Sub myReloadCats(mainform As DbmainFrm)

        On Error Resume Next

        Cursor.Current = Cursors.WaitCursor

        ' The cache is reloaded first because the tree is rebuilt from mainform.CategoryCacheNet.
        mainform.LoadCategoryCacheNet(Nothing)
        LoadTreeviewCatCacheNet(mainform.CategoryCacheNet, mainform.tvCat, False, True, False)

        mainform.dropCat.Clear()
        mainform.tvCat.Focus()

        Cursor.Current = Cursors.Default

    End Sub

    Public Sub myCatsModify(mainform As DbmainFrm)

        On Error Resume Next

        ' Without the right, this exits before the cursor or busy state is touched, so nothing
        ' needs restoring.
        If Not gPBUserRights.Category_Modify Then
            oaMsgBox(mainform, "You do not have permission to modify categories.", "")
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor
        Dim bWasBusy As Boolean = gbBusyOn()
        mainform.tvCat.Visible = False
        mainform.cmdReloadCats.Visible = False

        If Not gCurrentUser.IsSingleUser Then
            ' large is a Boolean? value: with 150 categories it is False and the cache is
            ' reloaded; with 250 it is True and the reload is skipped; if the cache or its list is
            ' Nothing, Not Nothing is still Nothing, which If treats as False, so the reload is
            ' also skipped.
            Dim large As Boolean? = (mainform.CategoryCacheNet?.CatList?.Count > 200)
            If Not large Then
                mainform.LoadCategoryCacheNet(Nothing)
                LoadTreeviewCatCacheNet(mainform.CategoryCacheNet, mainform.tvCat, True, True, False)
            End If
        End If

        With mainform.FormCatNet
            .SetupForm(mainform)
            Cursor.Current = Cursors.Default
            .ShowDialog(mainform)
            ' Only the tree is rebuilt here, from whatever CategoryCacheNet holds after the
            ' dialog; the cache itself is not reloaded.
            If .CacheChanged Then
                LoadTreeviewCatCacheNet(mainform.CategoryCacheNet, mainform.tvCat, True, True, False)
            End If
        End With

        mainform.ActiveControl = mainform.panelSR

        gBusyOff(bWasBusy)
        Cursor.Current = Cursors.Default

    End Sub


    Public Sub myCatsUndelete(mainform As DbmainFrm)


        On Error Resume Next

        If Not gPBUserRights.Category_Modify Then
            oaMsgBox(mainform, "You do not have permission to modify categories.", "")
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor
        Dim bWasBusy As Boolean = gbBusyOn()
        mainform.tvCat.Visible = False
        mainform.cmdReloadCats.Visible = False

        Using frm As New frmUndeleteCatsNet
            With frm
                .SetupForm()
                .ShowDialog(mainform)
                ' After a restore, the cache, the tree and, when panel 1 shows categories, the
                ' dashboard are refreshed in that order, each using the freshly loaded cache.
                If .Restored Then
                    mainform.LoadCategoryCacheNet(Nothing)
                    LoadTreeviewCatCacheNet(mainform.CategoryCacheNet, mainform.tvCat, True, True, False)
                    If IsDashboardPanel1_Cats() Then
                        Dashboard_LoadData(mainform, False, True, False, "")
                    End If
                End If
            End With
            frm.Close()
        End Using
        mainform.ActiveControl = mainform.panelSR

        gBusyOff(bWasBusy)
        Cursor.Current = Cursors.Default

    End Sub

    Public Sub mySaveSRtoCategory(mainform As DbmainFrm)

        On Error Resume Next

        Cursor.Current = Cursors.WaitCursor
        Dim bWasBusy As Boolean = gbBusyOn()

        ' If SRDisplay is Nothing, the comparison yields Nothing, which is treated as False, so
        ' the empty-result message is shown.
        If mainform.SRDisplay?.ContactCount(AccPBSRDisplay.SearchResultIndex_Enum.Current) > 0 Then

            mainform.tvCat.Visible = False
            mainform.cmdReloadCats.Visible = False

            If Not gCurrentUser.IsSingleUser Then
                Dim large As Boolean? = (mainform.CategoryCacheNet?.CatList?.Count > 200)
                If Not large Then
                    mainform.LoadCategoryCacheNet(Nothing)
                    LoadTreeviewCatCacheNet(mainform.CategoryCacheNet, mainform.tvCat, True, True, False)
                End If
            End If

            ' A True return from SetupForm signals a failure: mainform.ErrorDescription is shown
            ' and the dialog is not opened.
            If mainform.FormCatSaveSRNet.SetupForm(mainform, mainform.CurrentSREidList) Then
                oaMsgBox(mainform, mainform.ErrorDescription, "")
            Else
                Cursor.Current = Cursors.Default
                mainform.FormCatSaveSRNet.ShowDialog(mainform)
                ' The cache and tree are reloaded only when the dialog reports that it created a
                ' category.
                If mainform.FormCatSaveSRNet.CreatedCategory Then
                    mainform.LoadCategoryCacheNet(Nothing)
                    LoadTreeviewCatCacheNet(mainform.CategoryCacheNet, mainform.tvCat, True, True, False)
                End If
            End If

        Else
            oaMsgBox(mainform, "The Current Search Result is empty." & Environment.NewLine & Environment.NewLine & "Do a search and try again.", "")
        End If

        ' Focus returns to panelSR on every path, including the empty-result and setup-failure
        ' paths.
        mainform.ActiveControl = mainform.panelSR

        gBusyOff(bWasBusy)
        Cursor.Current = Cursors.Default

    End Sub

End Module
End Namespace
