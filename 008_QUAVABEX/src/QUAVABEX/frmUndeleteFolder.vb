' A dialog that lists folders deleted within a chosen number of days and restores the one the user
' selects. Search clears the list, then fills mFolders and the list box with items keyed by folder
' ID, and enables Restore. Restore confirms the choice, calls the undelete API and hides the form.
' Restored is True only after a successful restore, and SetupForm resets all of this state.
Imports DorvaZa.Folder

Namespace QUAVABEX
Public Class frmUndeleteFolder

  ''' <summary>
  ''' Holds the last search result. It is cleared by SetupForm and before each search.
  ''' </summary>
  Private mFolders As List(Of DeletedItem)

  Public Sub SetupForm()
    On Error Resume Next

    Me.Icon = My.Resources.ico101
    Me.Restored = False
    mFolders = Nothing
    Me.ListBox1.Items.Clear()
    cmdRestore.Enabled = False

  End Sub

  Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
    Restored = False
    Me.Hide()
  End Sub

  Private Sub cmdRestore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRestore.Click

    Try
      Cursor.Current = Cursors.WaitCursor
      Me.ListBox1.Focus()
      Me.Restored = False

      Const kFrom = "B"

      Dim deletedFolderId = SelectedID()

      ' Proceeds only if the helper accepts the selected key, which is empty when nothing is
      ' selected.
      If AccGuidHelper.IsValidGuidAndNotNullGuid(deletedFolderId, kFrom) Then
        If (oaMsgBoxYesNo(Me, "Are you sure you want to restore the selected folder?", "", False, False)) Then
          Dim errorDescription = ""
          Dim restoreResult = ApiFolderUndelete.Undelete(deletedFolderId, True, errorDescription)
          ' Nothing means the call failed, with the reason in errorDescription, and the form stays
          ' open so the user can retry.
          If (restoreResult Is Nothing) Then
            oaMsgBox(Me, errorDescription, "")
          Else
            ' A permission denial also closes the dialog but leaves Restored False.
            If (restoreResult.PermissionDenied) Then
              oaMsgBox(Me, "You don't have permission to restore the folder.", "")
              Me.Hide()
            Else
              oaMsgBox(Me, "Done", "")
              Me.Restored = True
              Me.Hide()
            End If
          End If
        End If
      End If
      Cursor.Current = Cursors.Default
    Catch e As Exception
      ' ToString shows the full exception text, including the stack trace.
      oaMsgBox(Me, e.ToString, "")
    End Try

  End Sub

  Private Function SelectedID() As String
    If Me.ListBox1.SelectedItem IsNot Nothing Then
      Return CType(ListBox1.SelectedItem, AccListBoxItem).ItemKey
    End If

    Return ""
  End Function

  Private Sub cmdSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSearch.Click
    ' Any runtime error jumps to ErrorHandler2, which builds a message and resumes at
    ' ErrorHandler, so the form is re-enabled either way.
    On Error GoTo ErrorHandler2

    Dim errorDescription = ""
    Me.Enabled = False

    mFolders = Nothing

    Me.ListBox1.Items.Clear()
    cmdRestore.Enabled = False

    Dim searchDays = Convert.ToInt32(rbsDays.Value)
    Dim searchResult = ApiFolderDeletedItems.DeletedItems(searchDays, errorDescription)
    If (searchResult IsNot Nothing) Then
      If (searchResult.PermissionDenied) Then
        errorDescription = "Permission denied"
      Else
        mFolders = searchResult.Folders
        ' If mFolders is Nothing, the comparison yields Nothing, which If treats as False, so the
        ' not-found message is shown.
        If (mFolders?.Count > 0) Then
          For Each f In mFolders
            Me.ListBox1.Items.Add(New AccListBoxItem(DisplayName(f), f.FolderID))
          Next
          cmdRestore.Enabled = True
        Else
          errorDescription = "No deleted folders found."
        End If
      End If
    Else
      If (String.IsNullOrWhiteSpace(errorDescription)) Then
        errorDescription = "Error getting the deleted folders"
      End If
    End If

ErrorHandler:
    ' Errors from the message box are ignored, so Me.Enabled = True is still reached.
    On Error Resume Next

    If (errorDescription.Length > 0) Then
      oaMsgBox(Me, errorDescription, "")
    End If

    Me.Enabled = True
    Exit Sub
ErrorHandler2:
    ' The error number is shown in hex without a prefix: error 13 appears as "(D)".
    errorDescription = "Unable to search the database." & Environment.NewLine & Err.Description & " (" & Hex(Err.Number) & ")"
    Resume ErrorHandler

  End Sub

  Private Function DisplayName(ByVal f As DeletedItem) As String
    ' The deleter's name is left out when DeleteUid matches gApiUid, and the UTC delete date is
    ' converted to local time before it is shown.
    If (f.DeleteUid = gApiUid) Then
      Return String.Format("'{0}' in '{1}' (deleted {2})", f.FolderName, f.RootName, f.DeleteUTCDate.ToLocalTime.ToShortDateString)
    Else
      Return String.Format("'{0}' in '{1}' (deleted {2} by {3})", f.FolderName, f.RootName, f.DeleteUTCDate.ToLocalTime.ToShortDateString, f.DeleteUserName)
    End If
  End Function

  Property Restored As Boolean

End Class
End Namespace
