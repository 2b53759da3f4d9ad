' Changes the owner of the contact selected in the search result display, either to a UID supplied
' by the caller or to one picked in a dialog. All three public entry points pass through
' SetContactOwner. It checks the selection and the assign-any right, then confirms the change or
' shows the owner picker, re-reads the contact and writes the new owner only if it differs. The
' rtn status code gates each stage: zero lets the next stage run and any negative value skips it.
' One message collected along the way is shown at the end, after a dashboard reload if a write
' succeeded.
Namespace QUAVABEX
Module DbMainModOwnerForContact

  ''' <summary>
  ''' Passing Nothing makes SetContactOwner open the owner picker instead of asking for
  ''' confirmation.
  ''' </summary>
  Public Sub SetContactOwnerSelect(ByVal mainform As DbmainFrm)
    SetContactOwner(mainform, Nothing)
  End Sub

  Public Sub SetContactOwnerToMe(ByVal mainform As DbmainFrm)
    SetContactOwner(mainform, mainform.CurrentUserID)
  End Sub

  ''' <summary>
  ''' The fixed GUID string takes the same confirmation path as a user UID, as long as it passes
  ''' IsValidGuidAndNotNullGuid.
  ''' </summary>
  Public Sub SetContactOwnerToNoOwner(ByVal mainform As DbmainFrm)
    SetContactOwner(mainform, "{00000000-0000-0000-0000-000000000100}")
  End Sub

  ''' <summary>
  ''' With On Error Resume Next a runtime error skips only the failing statement, so the focus, busy
  ''' and cursor resets at the end still run.
  ''' </summary>
  Private Sub SetContactOwner(ByVal mainform As DbmainFrm, ByVal sNewOwnerUid As String)
    On Error Resume Next

    Dim rtn As Integer
    Dim msg As String = Nothing
    Dim bWasBusy As Boolean = gbBusyOn()

    Windows.Forms.Cursor.Current = Cursors.WaitCursor

    Dim sEntryID As String = mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current)
    If AccGuidHelper.IsValidGuid(sEntryID, "B") = False Then
      msg = "You must select a contact."
      rtn = -1
    ElseIf DirectCast(gPBUserRights, DorvaZa.Rights.PBRights).ContactOwner_AssignAny = False Then
      msg = "You do not have permission to use this feature. Contact your network administrator."
      rtn = -2
    End If

    Dim bChanged As Boolean

    ' A valid caller-supplied UID only needs a yes/no confirmation, which gives -100 on No;
    ' Nothing or an invalid UID loads the contact so its current owner can seed the picker.
    If rtn = 0 Then
      If AccGuidHelper.IsValidGuidAndNotNullGuid(sNewOwnerUid, "B") = True Then
        If oaMsgBoxYesNo(mainform, "Are you sure you want to change the owner of the selected contact?", "", True, False) = False Then
          rtn = -100
        End If
      Else
        Dim _Contact = GetContactApi(sEntryID, msg)
        If _Contact Is Nothing Then
          rtn = -101
        Else
          ' Gives -102 when the picker is cancelled or returns no valid non-null GUID.
          sNewOwnerUid = GetNewOwnerUid(mainform, _Contact.OwnerUid)
          If AccGuidHelper.IsValidGuidAndNotNullGuid(sNewOwnerUid, "B") = False Then
            rtn = -102
          End If
        End If
      End If
    End If


    If rtn = 0 Then
      ' The contact is read again even on the picker path, and an owner already equal to the
      ' target, ignoring case, gives -103 and a notice instead of a write.
      Dim _Contact = GetContactApi(sEntryID, msg)
      If _Contact Is Nothing Then
        rtn = -101
      ElseIf _Contact.OwnerUid.Equals(sNewOwnerUid, StringComparison.OrdinalIgnoreCase) Then
        rtn = -103
        msg = "The contact is already set to the selected owner."
      Else
        If SetContactOwnerApi(sEntryID, sNewOwnerUid, msg) = True Then
          bChanged = True
        Else
          ' A False result with an empty message means the API reported no change without an
          ' error, so rtn stays 0 and no box is shown.
          If String.IsNullOrWhiteSpace(msg) = False Then
            rtn = -101
          End If
        End If
      End If
    End If


    If bChanged Then
      ' And reload the Dashboard, which will reload the current search
      DbMainModDashboard.Dashboard_LoadData(mainform, True, False, False, "")
    End If

    If String.IsNullOrWhiteSpace(msg) = False Then
      oaMsgBox(mainform, msg, "")
    End If

    mainform.ActiveControl = mainform.panelSR
    gBusyOff(bWasBusy)

    Windows.Forms.Cursor.Current = Cursors.Default

  End Sub


#Region "Save and Get"

  ''' <summary>
  ''' A result flagged PermissionDenied becomes Nothing, with a message chosen by checking NotFound,
  ''' then AlreadyDeleted; a Nothing from the API is returned as is, with whatever msg the API set.
  ''' </summary>
  Private Function GetContactApi(ByVal sEntryID As String, ByRef msg As String) As DorvaZa.Contact.EditGetResult
    Dim _Contact = ApiContactItem.GetContactNameOnly(sEntryID, msg, False)
    If _Contact IsNot Nothing AndAlso _Contact.PermissionDenied Then
      If _Contact.NotFound Then
        msg = "The contact can't be found"
      ElseIf _Contact.AlreadyDeleted Then
        msg = "The contact is deleted"
      Else
        msg = "The contact can't be accessed"
      End If
      _Contact = Nothing
    End If

    Return _Contact
  End Function

  ''' <summary>
  ''' msg is cleared first so an empty msg on False can be told apart from a failure; the result is
  ''' True only when the API result reports IsChanged.
  ''' </summary>
  Private Function SetContactOwnerApi(ByVal sEntryID As String, ByVal sNewOwnerUid As String, ByRef msg As String) As Boolean

    msg = ""

    Dim _Contact = ApiContactItem.SetContactOwner(sEntryID, sNewOwnerUid, msg)
    If _Contact IsNot Nothing Then
      If _Contact.PermissionDenied Then
        If _Contact.NotFound Then
          msg = "The contact can't be found"
        ElseIf _Contact.AlreadyDeleted Then
          msg = "The contact is deleted"
        Else
          msg = "You do not have permission to assign the contact owner."
        End If
        Return False
      Else
        Return _Contact.IsChanged
      End If
    End If

    Return False

  End Function

#End Region


  ''' <summary>
  ''' Returns Nothing unless the dialog ends with bContinue set and a valid non-null GUID; the
  ''' cursor is default while the modal dialog is open and back to wait afterwards.
  ''' </summary>
  Private Function GetNewOwnerUid(ByVal mainform As DbmainFrm, ByVal sOldOwnerUid As String) As String

    Dim sNewOwnerUid As String = Nothing

    Using frmGetNewOwner As New frmSetOwner
      With frmGetNewOwner
        .SetupForm(sOldOwnerUid)
        Windows.Forms.Cursor.Current = Cursors.Default
        .ShowDialog(mainform)
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        If .bContinue AndAlso AccGuidHelper.IsValidGuidAndNotNullGuid(.NewOwnerUid, "B") = True Then
          sNewOwnerUid = .NewOwnerUid
        End If
      End With
      frmGetNewOwner.Close()

    End Using

    Return sNewOwnerUid

  End Function

End Module
End Namespace
