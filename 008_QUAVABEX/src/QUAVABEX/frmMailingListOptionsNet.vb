' Lets the user tick which personal folders are mailing lists and, with the firm-management right,
' which company folders are. SetupForm must run before the form is shown. It fills both checkbox
' trees from the main form's folder cache and records the checked keys at that moment. Saving
' compares the current keys with those records, sends only the lists that changed to the API, then
' updates the cache and sets the Updated flags for the caller to read. Failures come back as
' negative codes.
Imports OaApiClient

Namespace QUAVABEX
''' <summary>
''' Manage which self-made or company folders are Mailing Lists.
''' Cannot change system folders.
''' </summary>
Public Class frmMailingListOptionsNet

#Region "Members"

    ''' <summary>
    ''' True: User folders were updated
    ''' </summary>
    Public Property UpdatedUserFolders As Boolean

    ''' <summary>
    ''' True: Company folders were updated
    ''' </summary>
    Public Property UpdatedCompanyFolders As Boolean

    ''' <summary>
    ''' Checked folder keys recorded right after each tree is filled. Saving compares against them
    ''' to skip unchanged lists, and the company list is also sent as the removal set.
    ''' </summary>
    Dim mOldUserFolderIDs As List(Of String)
    Dim mOldCompanyFolderIDs As List(Of String)
    ''' <summary>
    ''' Supplies the folder cache that both trees are built from and that a successful save writes
    ''' back into.
    ''' </summary>
    Dim mMainForm As DbmainFrm
    ''' <summary>
    ''' Read once in SetupForm. It decides whether the firm tab stays, whether firm folders load and
    ''' whether they are saved. Without it mOldCompanyFolderIDs is never filled, and nothing reads
    ''' it.
    ''' </summary>
    Dim mbCanManageFirm As Boolean
#End Region

#Region "Setup"
    ''' <summary>
    ''' Called before displaying the form.
    ''' </summary>
    ''' <param name="mainform"></param>
    ''' <returns>0 if no errors</returns>
    ''' <remarks></remarks>
    Public Function SetupForm(ByVal mainform As DbmainFrm) As Integer

        ' Only errors raised in this function itself produce -44. The load functions return their
        ' own codes.
        On Error GoTo HandleErr
        SetupForm = 0
        UpdatedUserFolders = False
        UpdatedCompanyFolders = False

        Me.Icon = My.Resources.ico101

        mMainForm = mainform

        mbCanManageFirm = CType(gPBUserRights, DorvaZa.Rights.PBRights).MailingLists_ManageFirm

        If Not mbCanManageFirm Then
            TabControl1.TabPages.Remove(TabPageFirm)
        End If

        ' Firm folders load only when the personal load returned 0. The first non-zero code is
        ' returned, so -45 from LoadMyFolders stops setup there.
        SetupForm = LoadMyFolders()

        If SetupForm = 0 Then
            If mbCanManageFirm Then
                SetupForm = LoadFirmFolders()
            End If
        End If

HandleErrExit:
        On Error Resume Next
        Exit Function
HandleErr:
        SetupForm = -44
        Resume HandleErrExit
    End Function

    ''' <summary>
    ''' Read personal folders and designate mailing lists.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function LoadMyFolders() As Integer

        On Error GoTo HandleErr
        LoadMyFolders = 0

        rtvMy.Nodes.Clear()

        For Each root As DorvaZa.FolderCache.RootItem In mMainForm.mFolderCacheNet.Roots

            ' Roots with no folders add no node to the tree.
            If root.Folders Is Nothing OrElse root.Folders.Count = 0 Then
            Else
                Dim rootId = root.UniqueID
                Dim rootName = root.Name

                For Each folder As DorvaZa.FolderCache.FolderItem In root.Folders

                    Dim folderName = folder.Name
                    ' The marker is added when either the root or the folder is inactive. Only the
                    ' displayed text changes; the node key stays folder.UniqueID.
                    If root.IsInactive OrElse folder.IsInactive Then
                        folderName &= " (inactive)"
                    End If

                    rtvMy.AddCheckbox(rootName, rootId, folderName, folder.UniqueID, folder.IsMailingListUser)
                Next folder

            End If

        Next root

        ' When ExpandFolders returns 0, the first folder is expanded.
        If rtvMy.ExpandFolders(True, False, False) = 0 Then
            rtvMy.ExpandFirstFolder()
        End If

        ' Taken after the tree is built, so it matches the check state the user first sees.
        mOldUserFolderIDs = rtvMy.GetKeyList(True)

HandleErrExit:
        On Error Resume Next
        Exit Function

HandleErr:
        LoadMyFolders = -45
        Resume HandleErrExit
    End Function

    ''' <summary>
    ''' Read Company folders and designate mailing lists.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function LoadFirmFolders() As Integer

        On Error GoTo HandleErr
        LoadFirmFolders = 0

        rtvFirm.Nodes.Clear()

        For Each root As DorvaZa.FolderCache.RootItem In mMainForm.mFolderCacheNet.Roots

            ' Shared-folder roots are left out of the company tree, unlike the personal tree.
            If root.IsSharedFolders Then
                'Exclude
            ElseIf root.Folders Is Nothing OrElse root.Folders.Count = 0 Then
            Else
                Dim rootId = root.UniqueID
                Dim rootName = root.Name

                For Each folder As DorvaZa.FolderCache.FolderItem In root.Folders

                    Dim folderName = folder.Name
                    If root.IsInactive OrElse folder.IsInactive Then
                        folderName &= " (inactive)"
                    End If

                    rtvFirm.AddCheckbox(rootName, rootId, folderName, folder.UniqueID, folder.IsMailingListCompany)
                Next folder
            End If

        Next root

        If rtvFirm.ExpandFolders(True, False, False) = 0 Then
            rtvFirm.ExpandFirstFolder()
        End If

        mOldCompanyFolderIDs = rtvFirm.GetKeyList(True)

HandleErrExit:
        On Error Resume Next
        Exit Function

HandleErr:
        LoadFirmFolders = -46
        Resume HandleErrExit
    End Function


#End Region

#Region "Actions"

#Region "Form"

    ''' <summary>
    ''' Hides without saving. The Updated flags keep whatever values they already had.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

        On Error Resume Next
        Me.Hide()
    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click

        Dim ret As Integer

        Try
            ' Personal folders are saved first. Firm folders are saved only if that returned 0 and
            ' the user has the right. The form hides only when every save attempted returned 0. If
            ' the firm save fails, the personal change has already been stored and
            ' UpdatedUserFolders is already True.
            ret = SaveMyFolders()

            If ret = 0 Then
                If mbCanManageFirm Then
                    ret = SaveFirmFolders()
                End If
            End If

            If ret = 0 Then
                Me.Hide()
            End If

        Catch ex As Exception
            oaMsgBox(Me, ex.ToString, "")
        End Try

    End Sub

#End Region

#Region "Save"

    Private Function SaveMyFolders() As Integer

        Try
            Dim newIds = rtvMy.GetKeyList(True)

            ' An unchanged list sends no request and still returns 0.
            If StringListHelper.IsListChanged(newIds, mOldUserFolderIDs) Then

                'Save the data
                Dim request = New DorvaZa.ItemList.MailingListsSaveRequest
                request.aid = gApiAid
                request.sid = gApiSid

                request.tzid = System.TimeZoneInfo.Local.Id

                request.IsCompanyFolders = False
                request.UniqueFolderIDs = newIds  'Save all folders NOT being REMOVED.

                Dim service As New ItemList.MailingListsSave(gApiHttpClient)

                ' A non-zero DoAction shows the HTTP error and returns -101. In that case the
                ' cache and the flag are left untouched.
                If service.DoAction(request) <> 0 Then
                    oaMsgBox(Me, service.HttpError.Message, "")
                    Return -101
                End If

                If service.ResultObject.PermissionDenied Then
                    oaMsgBox(Me, "Permission denied", "")
                    Return -101
                End If

                'Update cache
                Api.ModelsEx.FolderCacheMailingListsEx.SetIsMailingListUser(mMainForm.mFolderCacheNet, newIds)
                ' The cache and the flag change only after the server accepted the list and did
                ' not report a permission denial.
                UpdatedUserFolders = True
            End If

            Return 0

        Catch ex As Exception
            oaMsgBox(Me, ex.ToString, "")
            ' -102 marks an exception, while -101 marks a service failure or a denial.
            Return -102
        End Try

    End Function

    Private Function SaveFirmFolders() As Integer
        Try
            Dim newIds = rtvFirm.GetKeyList(True)

            If StringListHelper.IsListChanged(newIds, mOldCompanyFolderIDs) Then

                'Save the data
                Dim request = New DorvaZa.ItemList.MailingListsUpdateRequest
                request.aid = gApiAid
                request.sid = gApiSid

                request.tzid = System.TimeZoneInfo.Local.Id

                request.IsCompanyFolders = True
                ' The whole recorded list is sent as removals and the whole current list as
                ' additions, not a difference. For example, old {A,B} and new {B,C} send remove
                ' {A,B} and add {B,C}.
                request.RemoveUniqueFolderIDs = mOldCompanyFolderIDs
                request.AddUniqueFolderIDs = newIds

                Dim service As New ItemList.MailingListsUpdate(gApiHttpClient)

                ' Same checks as the personal save: an HTTP failure or a denial returns -101
                ' before the cache is touched.
                If service.DoAction(request) <> 0 Then
                    oaMsgBox(Me, service.HttpError.Message, "")
                    Return -101
                End If

                If service.ResultObject.PermissionDenied Then
                    oaMsgBox(Me, "Permission denied", "")
                    Return -101
                End If

                'Update cache
                Api.ModelsEx.FolderCacheMailingListsEx.SetIsMailingListCompany(mMainForm.mFolderCacheNet, newIds)
                ' Set only after a successful update, so the caller refreshes company folders only
                ' when the server took the change.
                UpdatedCompanyFolders = True
            End If

            Return 0

        Catch ex As Exception
            oaMsgBox(Me, ex.ToString, "")
            Return -102
        End Try

    End Function

#End Region

#End Region

End Class
End Namespace
