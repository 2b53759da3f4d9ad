' Lets the user choose which mailing-list folders one contact entry is linked to, using two
' checkbox trees: one for user lists and, when the user holds the firm right, one for company
' lists. SetupForm must be called first. It fetches a folder cache for this contact, then builds
' each tree from the main form's folder cache, ticking a box where the contact cache marks that
' folder as a list of the matching kind. Each loader keeps a snapshot of its tree's key list, so
' that saving can compare it with the current list and send one add/remove request. Results reach
' the caller through the public properties after the form hides.
Namespace QUAVABEX
Public Class frmMailingListEditNet

  ''' <summary>
  ''' Holds the full exception text only when loading the contact cache fails; SetupForm clears it
  ''' on each call.
  ''' </summary>
  Public Property ErrorDescription  As String
  ''' <summary>
  ''' Set to True only after the update call succeeds without a permission denial; a save with no
  ''' changes leaves it False.
  ''' </summary>
  Public Property UpdatedFolderLinks As Boolean

  Public Property ShowMailingListOptions As Boolean
  Public Property HasMailingLists As Boolean

  ''' <summary>
  ''' Snapshots taken right after each tree is filled; SaveFolders compares against them and sends
  ''' them as removals when it finds a change.
  ''' </summary>
  Private mOldUserFolderIDs         As List(Of String)
  Private mOldCompanyFolderIDs      As List(Of String)
  Private mMainForm                 As DbmainFrm
  Private mbCanManageFirm           As Boolean

  Private msEntryID                 As String
  ''' <summary>
  ''' Built for msEntryID and used only to decide which checkboxes start ticked, never which folders
  ''' appear.
  ''' </summary>
  Private mContactFC                As DorvaZa.FolderCache.Cache

  ''' <summary>
  ''' Returns 0 on success, -101 if the contact cache fails, -45 or -46 if a tree fails to load, and
  ''' -44 for an unexpected error here; each step runs only if the one before returned 0.
  ''' </summary>
  Public Function SetupForm(mainform As DbmainFrm, sEntryID As String) As Integer
    On Error GoTo ErrorHandler

    ErrorDescription      = ""
    ShowMailingListOptions = False
    HasMailingLists       = False

    UpdatedFolderLinks    = False

    Me.Icon               = My.Resources.ico101
    mMainForm             = mainform
    msEntryID             = sEntryID
    mbCanManageFirm       = mAccPBUserRights.gPBUserRights.MailingLists_ManageFirm

    ' Removing the tab hides the firm tree from view, but rtvFirm still exists and is still read
    ' by the HasMailingLists check below.
    If mbCanManageFirm = False Then
      Me.TabControl1.TabPages.Remove(Me.TabPageFirm)
    End If

    Dim res As Integer
    '--------------------------------------------------------
    ' We need the contact folder cache
    '--------------------------------------------------------
    res = LoadFolderCacheContact()

    If res = 0 Then
      res = LoadMyFolders()
    End If

    If res = 0 Then
      If mbCanManageFirm = True Then
        res = LoadFirmFolders()
      End If
    End If

    If res = 0 Then
      ' With the ?. operator, a null Nodes collection does not compare as greater than zero, so it
      ' counts as having no nodes.
      If rtvMy.Nodes?.Count > 0 OrElse rtvFirm.Nodes?.Count > 0 Then
        Me.HasMailingLists = True
      End If
    End If

ErrorExit:
    On Error Resume Next

    SetupForm = res
    Exit Function

ErrorHandler:
    res = -44
    Resume ErrorExit

  End Function

  ''' <summary>
  ''' Returns 0 or -101; exceptions, including the HTTP error thrown below, are caught and their
  ''' text is stored in ErrorDescription instead of being raised.
  ''' </summary>
  Private Function LoadFolderCacheContact() As Integer

    Try

      mContactFC                = Nothing

      '-----------------------------------
      '-- Set the cache request
      '-----------------------------------
      Dim cacheRequest = New DorvaZa.FolderCache.CacheContactRequest
      cacheRequest.aid                           = ApiCredentials.gApiAid
      cacheRequest.sid                           = ApiCredentials.gApiSid
      cacheRequest.tzid                          = TimeZoneInfo.Local.Id

      cacheRequest.EntryID                       = msEntryID

      cacheRequest.GetMyFolders                  = True
      cacheRequest.GetProxyFolders               = True
      cacheRequest.GetPublicFolders              = True
      cacheRequest.GetSharedFolders              = True
      cacheRequest.IncludeInactiveProxies        = True

      cacheRequest.IncludeInactiveFolderStatus   = True
      cacheRequest.IncludeMailingListStatus      = True

      Dim cacheApiClient = New OaApiClient.FolderCache.CacheContact(ApiHttpClient.gApiHttpClient)

      Dim res = cacheApiClient.DoAction(cacheRequest)
      ' DoAction returns True on failure, and HttpError then holds the details.
      If res Then Throw New Exception(cacheApiClient.HttpError.Message)

      Dim cacheResult = cacheApiClient.ResultObject

      mContactFC = cacheResult.Cache

      Return 0

    Catch ex As Exception
      ErrorDescription = ex.ToString
    End Try

    Return -101
  End Function

  Private Function LoadMyFolders() As Integer

    Dim res As Integer
    On Error GoTo ErrorHandler

    rtvMy.Nodes.Clear()

    ' Every root of the main form's cache is scanned; the ?. test skips roots whose Folders is
    ' null or empty.
    For Each root As DorvaZa.FolderCache.RootItem In mMainForm.mFolderCacheNet.Roots
      If root.Folders?.Count > 0 Then
        Dim rootUID = root.UniqueID
        Dim rootText = root.Name

        For Each folder As DorvaZa.FolderCache.FolderItem In root.Folders
          With folder
            ' A checkbox is added only for folders flagged as user mailing lists whose contact
            ' links the user can edit.
            If .IsMailingListUser AndAlso .CanEditContactLinks Then
              Dim folderText = .Name
              ' An inactive root marks each of its folders as inactive, so a folder "Clients"
              ' under such a root shows as "Clients (inactive)".
              If root.IsInactive OrElse .IsInactive Then
                folderText &= " (inactive)"
              End If
              Dim contactFolder = Api.ModelsEx.FolderCacheFindEx.FindFolder(mContactFC, .UniqueID, Nothing)
              ' The box is ticked only when the contact's own cache has the same UniqueID and
              ' marks it as a user list; a folder missing from that cache stays unticked.
              Dim checkBoxIsChecked As Boolean = contactFolder IsNot Nothing AndAlso contactFolder.IsMailingListUser
              rtvMy.AddCheckbox(rootText, rootUID, folderText, .UniqueID, checkBoxIsChecked)
            End If
          End With
        Next
      End If
    Next

    ' When ExpandFolders returns False, the code falls back to ExpandFirstFolder.
    If rtvMy.ExpandFolders(True, False, False) = False Then
      rtvMy.ExpandFirstFolder()
    End If
    'Capture the old list so that we can compare to the lates list
    mOldUserFolderIDs = rtvMy.GetKeyList(True)

ErrorExit:
    On Error Resume Next

    LoadMyFolders = res
    Exit Function

ErrorHandler:
    ' On the normal path res stays 0, the default for Integer; only the handler sets -45.
    res = -45
    Resume ErrorExit
  End Function

  Private Function LoadFirmFolders() As Integer

    Dim res As Integer
    On Error GoTo ErrorHandler

    rtvFirm.Nodes.Clear()

    For Each root As DorvaZa.FolderCache.RootItem In mMainForm.mFolderCacheNet.Roots
      ' Unlike the user tree, the firm tree leaves out roots flagged as shared folders.
      If Not root.IsSharedFolders Then
        If root.Folders?.Count > 0 Then
          Dim rootUID = root.UniqueID
          Dim rootText = root.Name

          For Each folder As DorvaZa.FolderCache.FolderItem In root.Folders
            With folder
              If .IsMailingListCompany AndAlso .CanEditContactLinks Then
                Dim folderText = .Name
                If root.IsInactive OrElse .IsInactive Then
                  folderText &= " (inactive)"
                End If
                Dim contactFolder = Api.ModelsEx.FolderCacheFindEx.FindFolder(mContactFC, .UniqueID, Nothing)
                ' This is the same lookup as in the user tree, but it tests the company-list flag.
                Dim checkBoxIsChecked As Boolean = contactFolder IsNot Nothing AndAlso contactFolder.IsMailingListCompany
                rtvFirm.AddCheckbox(rootText, rootUID, folderText, .UniqueID, checkBoxIsChecked)
              End If
            End With
          Next
        End If
      End If
    Next

    If rtvFirm.ExpandFolders(True, False, False) = False Then
      rtvFirm.ExpandFirstFolder()
    End If
    'Capture the old list so that we can compare to the lates list
    mOldCompanyFolderIDs = rtvFirm.GetKeyList(True)

ErrorExit:
    On Error Resume Next

    LoadFirmFolders = res
    Exit Function

ErrorHandler:
    res = -46
    Resume ErrorExit
  End Function
  ''' <summary>
  ''' Cancel still records the options checkbox. Hiding instead of closing leaves the properties
  ''' readable by the caller, and UpdatedFolderLinks keeps its value.
  ''' </summary>
  Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
    On Error Resume Next
    ShowMailingListOptions = chkShowOptions.Checked
    Me.Hide()
  End Sub

  Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click

    Try
      ' The form hides only when SaveFolders returns 0; on failure the message has already been
      ' shown and the form stays open for another try.
      If SaveFolders() = 0 Then
        ShowMailingListOptions = chkShowOptions.Checked
        Me.Hide()
      End If
    Catch ex As Exception
      MAIN1.oaMsgBox(Me, ex.ToString, "")
    End Try

  End Sub

  ''' <summary>
  ''' Returns 0 when there is nothing to send or the update succeeds, -101 on HTTP failure or
  ''' permission denial, and -102 on an exception.
  ''' </summary>
  Private Function SaveFolders() As Integer

    Dim res = 0

    Try

      Dim AddUniqueIDs    = New List(Of String)
      Dim RemoveUniqueIDs = New List(Of String)
      Dim tempList        As List(Of String)

      '----------------------------------------------
      '-- Get a list of Mailing List Folders
      '----------------------------------------------

      '--------------------------------------
      '-- My Folders
      '--------------------------------------
      tempList = rtvMy.GetKeyList(True)
      ' When a tree has changed, its whole new list goes into the add list and its whole old list
      ' into the remove list, not just the differences.
      If StringListHelper.IsListChanged(tempList, mOldUserFolderIDs) Then
        AddUniqueIDs.AddRange(tempList)
        RemoveUniqueIDs.AddRange(mOldUserFolderIDs)
      End If

      '--------------------------------------
      '-- Firm Folders
      '--------------------------------------
      If mbCanManageFirm = True Then
        tempList = rtvFirm.GetKeyList(True)
        If StringListHelper.IsListChanged(tempList, mOldCompanyFolderIDs) Then
          '-- Make sure that you don't add it to the delete list as well
          For Each uid In tempList
            If Not AddUniqueIDs.Contains(uid) Then AddUniqueIDs.Add(uid)
          Next
          For Each uid In mOldCompanyFolderIDs
            If Not RemoveUniqueIDs.Contains(uid) Then RemoveUniqueIDs.Add(uid)
          Next
        End If
      End If

      ' Example: old {A,B} and new {B,C} give add {B,C} and remove {A,B}; once RemoveCommon drops
      ' the shared B, only C is added and A removed.
      If AddUniqueIDs.Count > 0 OrElse RemoveUniqueIDs.Count > 0 Then
        'Remove anything in common between the two lists
        StringListHelper.RemoveCommon(AddUniqueIDs, RemoveUniqueIDs)

        '-----------------------------------
        '-- Set the api request
        '-----------------------------------
        Dim updateRequest = New DorvaZa.ContactFolderLinks.UpdateRequest
        updateRequest.aid                           = ApiCredentials.gApiAid
        updateRequest.sid                           = ApiCredentials.gApiSid
        updateRequest.tzid                          = TimeZoneInfo.Local.Id
        updateRequest.EntryID                       = msEntryID
        updateRequest.RemoveUniqueIDs               = RemoveUniqueIDs
        updateRequest.AddUniqueIDs                  = AddUniqueIDs

        '------------------------------------
        '-- Do the API Call
        Dim updateApiClient = New OaApiClient.ContactFolderLinks.Update(ApiHttpClient.gApiHttpClient)
        Dim updateResult As Boolean = updateApiClient.DoAction(updateRequest)
        ' A True result means HTTP failure; PermissionDenied is checked only after the call itself
        ' has succeeded.
        If updateResult Then
          MAIN1.oaMsgBox(Me, updateApiClient.HttpError.Message, "")
          res = -101
        ElseIf updateApiClient.ResultObject.PermissionDenied Then
          res = -101
          MAIN1.oaMsgBox(Me, "Permission denied", "")
        Else
          Me.UpdatedFolderLinks = True
        End If
      End If

    Catch ex As Exception
      res = -102
      MAIN1.oaMsgBox(Me, ex.ToString, "")
    End Try


    Return res
  End Function

End Class
End Namespace
