' Runs administrator searches and administrator-only settings dialogs from the main form. Each
' search routine shows a modal dialog and turns the choices into an AccItemIDs list of criterion
' name and value pairs. It then runs SearchByCriteria into the current search result. When a
' search needs a different folder scope, the routine saves SRDisplay's scope ID and name first and
' restores them afterwards. Every routine brackets its work with gbBusyOn and gBusyOff, and On
' Error Resume Next lets gBusyOff run even after a failure.
Option Strict Off
Option Explicit On

Namespace QUAVABEX
Module DbMainModAdmin

    ''' <summary>
    ''' Builds one criterion on the chosen user's ID. It is matched against the owner, creator or
    ''' last-editor field, checked in that order. The everyone-only option adds proxy "1" and public
    ''' "127", the pair that myAdminSearchByContactAccessLevel uses for its read/write level.
    ''' </summary>
    Public Sub AdminSearchByUser(ByVal mainform As DbmainFrm)
        On Error Resume Next
        Dim sSearchCaption As String
        Dim bBusyOnOK As Boolean

        bBusyOnOK = gbBusyOn()

        Using frm = New frmSearchByUserNet
            With frm
                .SetupForm(AccNetFunctionCore.gUserCache)
                .ShowDialog(mainform)
                If .Search Then
                    Dim aItemIDs As AccItemIDs = New AccItemIDs()
                    Dim aItemID As AccItemID = New AccItemID()
                    aItemID.ItemData = .UserID

                    sSearchCaption = ""
                    If .WhereUserIsOwner Then
                        aItemID.ItemID = "PNA_OwnerUid"
                        sSearchCaption = "Owner is " & .UserName
                    ElseIf .WhereUserIsCreatedBy Then
                        aItemID.ItemID = "PNA_CreateUid"
                        sSearchCaption = "Created by " & .UserName
                    Else
                        aItemID.ItemID = "PNA_LastEditUid"
                        sSearchCaption = "Edited by " & .UserName
                    End If
                    aItemIDs.Add(aItemID)

                    If .AccessEveryoneOnly Then
                        aItemIDs.Add(New AccItemID() With {.ItemID = "PNA_AccessProxy", .ItemData = "1"})
                        aItemIDs.Add(New AccItemID() With {.ItemID = "PNA_AccessPublic", .ItemData = "127"})
                    End If

                    Dim sSavedFolderScopeID As String = ""
                    Dim sSavedFolderScopeName As String = ""
                    ' The scope is widened to all contacts only for this search and restored right
                    ' after, so the user's selected folder remains for later searches.
                    If .AllContacts Then
                        sSavedFolderScopeID = mainform.SRDisplay.FolderScopeID
                        sSavedFolderScopeName = mainform.SRDisplay.FolderScopeName
                        mainform.SRDisplay.SetScopeToAllContacts()
                    End If
                    mainform.SRDisplay.SearchByCriteria(aItemIDs, True, AccPBSRDisplay.SearchResultIndex_Enum.Current, sSearchCaption, False)
                    If .AllContacts Then
                        mainform.SRDisplay.FolderScopeID = sSavedFolderScopeID
                        mainform.SRDisplay.FolderScopeName = sSavedFolderScopeName
                    End If
                End If
            End With
        End Using

        Call gBusyOff(bBusyOnOK)

        Exit Sub

    End Sub

    ''' <summary>
    ''' Searches one user's own phone book by narrowing the scope to that user's root folder.
    ''' Excluded users become a single PEX_NotInFolders criterion that lists their root folder IDs
    ''' separated by ";". With two exclusions the value is "id1;id2", and the caption reads "User is
    ''' Name but not 2 others". With none, the criteria list is empty and the scope alone limits the
    ''' search.
    ''' </summary>
    Public Sub myAdminSearchByMyPB(ByVal mainform As DbmainFrm)
        On Error Resume Next
        Dim sUserID As String
        Dim sUserName As String
        Dim sExcludeUserIDs As String
        Dim sSearchCaption As String
        Dim sSavedFolderScopeID As String = ""
        Dim sSavedFolderScopeName As String = ""
        Dim lExcludeCount As Integer
        Dim bBusyOnOK As Boolean

        bBusyOnOK = gbBusyOn()

        Using frm = New frmSearchByMyPBNet
            With frm
                .SetupForm(AccNetFunctionCore.gUserCache)
                .ShowDialog(mainform)
                If .Search Then
                    mainform.Refresh()
                    sUserID = .UserID
                    sUserName = .UserName

                    sExcludeUserIDs = ""
                    If Not .ExcludeUserIDs Is Nothing AndAlso .ExcludeUserIDs.Count > 0 Then
                        lExcludeCount = .ExcludeUserIDs.Count
                        For i As Integer = 0 To lExcludeCount - 1
                            Dim s As String = AccFolderUniqueID.MyPBRootUniqueID(.ExcludeUserIDs.Item(i))
                            If i = 0 Then
                                sExcludeUserIDs = s
                            Else
                                sExcludeUserIDs = sExcludeUserIDs & ";" & s
                            End If
                        Next i
                    End If

                    Dim aItemIDs As New AccItemIDs
                    If sExcludeUserIDs.Length > 0 Then
                        Dim aItem As AccItemID = New AccItemID
                        aItem.ItemID = "PEX_NotInFolders"
                        aItem.ItemData = sExcludeUserIDs
                        aItemIDs.Add(aItem)
                    End If

                    sSearchCaption = "User is " & sUserName
                    ' One exclusion gives "but not 1 other"; the "s" is added only for two or
                    ' more.
                    If lExcludeCount > 0 Then
                        sSearchCaption = sSearchCaption & " but not " & lExcludeCount.ToString & " other"
                        If lExcludeCount > 1 Then
                            sSearchCaption = sSearchCaption & "s"
                        End If
                    End If

                    sSavedFolderScopeID = mainform.SRDisplay.FolderScopeID
                    sSavedFolderScopeName = mainform.SRDisplay.FolderScopeName
                    mainform.SRDisplay.FolderScopeID = AccFolderUniqueID.MyPBRootUniqueID(sUserID)
                    ' The current user's own book is labelled "My Phone Book"; any other user's is
                    ' prefixed with that user's name.
                    If sUserID = mainform.CurrentUserID Then
                        mainform.SRDisplay.FolderScopeName = "My Phone Book"
                    Else
                        mainform.SRDisplay.FolderScopeName = sUserName & " - My Phone Book"
                    End If

                    mainform.SRDisplay.SearchByCriteria(aItemIDs, True, AccPBSRDisplay.SearchResultIndex_Enum.Current, sSearchCaption, False)
                    ' The scope saved before the search is put back whether or not the search
                    ' found anything.
                    mainform.SRDisplay.FolderScopeID = sSavedFolderScopeID
                    mainform.SRDisplay.FolderScopeName = sSavedFolderScopeName
                End If
            End With
            frm.Close()
        End Using

        Call gBusyOff(bBusyOnOK)

        Exit Sub
    End Sub

    ''' <summary>
    ''' Maps the chosen access level to a proxy and public value pair, then searches all contacts
    ''' for that pair and restores the previous scope afterwards. The final branch covers any level
    ''' the earlier checks did not match.
    ''' </summary>
    Public Sub myAdminSearchByContactAccessLevel(ByVal mainform As DbmainFrm)
        On Error Resume Next
        Dim sIsProxy As String
        Dim sIsPublic As String
        Dim sSearchCaption As String
        Dim bBusyOnOK As Boolean

        bBusyOnOK = gbBusyOn()

        Using frm = New frmSearchByContactAccessNet
            With frm
                .ShowDialog(mainform)
                If .bSearch Then
                    mainform.Refresh()

                    If .IsAccessLevel_Owner() Then
                        ' Owner.
                        sIsProxy = "0"
                        sIsPublic = "0"
                    ElseIf .IsAccessLevel_Proxy() Then
                        ' IsProxy.
                        sIsProxy = "1"
                        sIsPublic = "0"
                    ElseIf .IsAccessLevel_PublicReadOnlyAll() Then
                        ' Read Only, Address, and other details.
                        sIsProxy = "1"
                        sIsPublic = "1"
                    ElseIf .IsAccessLevel_PublicReadOnlyInfo() Then
                        ' Read Only, Address only.
                        sIsProxy = "1"
                        sIsPublic = "113"
                    Else
                        ' Read / Write, Address and other details.
                        sIsProxy = "1"
                        sIsPublic = "127"
                    End If

                    Dim aItemIDs As New AccItemIDs
                    aItemIDs.Add(New AccItemID() With {.ItemID = "PNA_AccessProxy", .ItemData = sIsProxy})
                    aItemIDs.Add(New AccItemID() With {.ItemID = "PNA_AccessPublic", .ItemData = sIsPublic})

                    sSearchCaption = "Contact Access is " & .AccessLevel_Desc
                    Dim sSavedFolderScopeID As String = mainform.SRDisplay.FolderScopeID
                    Dim sSavedFolderScopeName As String = mainform.SRDisplay.FolderScopeName
                    mainform.SRDisplay.SetScopeToAllContacts()

                    mainform.SRDisplay.SearchByCriteria(aItemIDs, True, AccPBSRDisplay.SearchResultIndex_Enum.Current, sSearchCaption, False)
                    mainform.SRDisplay.FolderScopeID = sSavedFolderScopeID
                    mainform.SRDisplay.FolderScopeName = sSavedFolderScopeName
                End If
            End With
            frm.Close()
        End Using

        Call gBusyOff(bBusyOnOK)

        Exit Sub

    End Sub

    ''' <summary>
    ''' Only administrators get the custom merge fields dialog; a nonzero SetupForm result shows a
    ''' load error instead. The wait cursor is reset just before ShowDialog, so it is not shown
    ''' while the user works in the dialog.
    ''' </summary>
    Public Sub myAdminCustomFields(ByVal mainform As DbmainFrm)
        On Error Resume Next
        Dim bBusyOnOK As Boolean

        bBusyOnOK = gbBusyOn()

        Cursor.Current = Cursors.WaitCursor

        If AccLogin4.gCurrentUser.IsAdmin Then
            Using frm = New frmAccMergeMappings
                If frm.SetupForm(mainform.mContactEditFields, mainform.CategoryCacheNet) = 0 Then
                    Cursor.Current = Cursors.Default
                    frm.ShowDialog(mainform)
                Else
                    oaMsgBox(mainform, "Unable to load the custom merge fields.", "")
                End If
                frm.Close()
            End Using
        Else
            oaMsgBox(mainform, "You do not have access to this feature." & _
                            Environment.NewLine & Environment.NewLine & _
                            "Contact your network administrator.", "")
        End If

        Cursor.Current = Cursors.Default

        Call gBusyOff(bBusyOnOK)

    End Sub

    ''' <summary>
    ''' Unlike myAdminCustomFields, both the access message and SetupForm's ErrorDescription are
    ''' collected in msgtoshow. The message is shown once, after the form has been disposed, and a
    ''' blank or whitespace-only message shows nothing.
    ''' </summary>
    Public Sub myAdminUserSettings(ByVal mainform As DbmainFrm)
        On Error Resume Next
        Dim msgtoshow As String = ""
        Dim bBusyOnOK As Boolean

        bBusyOnOK = gbBusyOn()

        Cursor.Current = Cursors.WaitCursor

        If AccLogin4.gCurrentUser.IsAdmin Then
            Using frm = New frmAdminOptApi()
                If frm.SetupForm() = 0 Then
                    Cursor.Current = Cursors.Default
                    frm.ShowDialog(mainform)
                    frm.Close()
                Else
                    msgtoshow = frm.ErrorDescription
                End If
            End Using
        Else
            msgtoshow = "You do not have access to this feature." & _
                            Environment.NewLine & Environment.NewLine & _
                            "Contact your network administrator."
        End If

        If Not String.IsNullOrWhiteSpace(msgtoshow) Then
            oaMsgBox(mainform, msgtoshow, "")
        End If

        Call gBusyOff(bBusyOnOK)
        Cursor.Current = Cursors.Default

    End Sub

End Module
End Namespace
