' Reassigns the owner of every contact in the current search result in one batch.
' SetContactOwnerForCurrentSR checks the assign-any right and that the result list is non-empty.
' SetContactOwnerForSR then asks for an owner to replace and a new owner, and walks the entry IDs
' under a stoppable progress window, writing only contacts that match. The loop ends early on Stop
' or on the first failed write that reports a message. Afterwards the display is redrawn if
' anything changed, and a summary with the change count and any error is shown.
Namespace QUAVABEX
Module DbMainModOwnerForSR

  Public Sub SetContactOwnerForCurrentSR(ByVal mainform As DbmainFrm)
    ' On Error Resume Next keeps a runtime error from skipping the cleanup, and GoTo GoExit jumps
    ' straight to that same cleanup when the right is missing.
    On Error Resume Next

    Windows.Forms.Cursor.Current = Cursors.WaitCursor
    Dim bWasBusy As Boolean = gbBusyOn()

    If DirectCast(gPBUserRights, DorvaZa.Rights.PBRights).ContactOwner_AssignAny = False Then
      oaMsgBox(mainform, "You do not have permission to use this feature. Contact your network administrator.", "")
      GoTo GoExit
    End If

    Dim uSR As List(Of String) = mainform.CurrentSREidList()

    ' uSR?.Count is Nothing for a null list, and Nothing > 0 does not test True, so a null list
    ' gets the empty-result message too.
    If uSR?.Count > 0 Then
      SetContactOwnerForSR(mainform, uSR)
    Else
      oaMsgBox(mainform, "The Current Search Result is empty." & Environment.NewLine & Environment.NewLine &
        "This feature operates on the contacts in the Current Search Result.", "")
    End If

GoExit:
    mainform.ActiveControl = mainform.panelSR
    gBusyOff(bWasBusy)
    Windows.Forms.Cursor.Current = Cursors.Default
  End Sub

  ''' <summary>
  ''' Returns 0 on normal completion, including when the dialog is cancelled; it returns -101 only
  ''' when an exception is caught, in which case the exception text replaces the summary.
  ''' </summary>
  Private Function SetContactOwnerForSR(mainform As DbmainFrm, uSR As List(Of String)) As Integer
    Dim rtn As Integer
    Dim msg As String = ""
    Dim bCancel As Boolean
    Dim sOldOwnerUid As String
    Dim sNewOwnerUid As String
    Dim nChanged As Integer

    Try

      If uSR Is Nothing OrElse uSR.Count <= 0 Then
        Return 0
      End If

      Using frmGetNewOwner As New frmSetOwnerForSRNew
        With frmGetNewOwner
          .SetupForm()
          Windows.Forms.Cursor.Current = Cursors.Default
          .ShowDialog(mainform)
          Windows.Forms.Cursor.Current = Cursors.WaitCursor
          bCancel = Not .bContinue
          ' An empty OldOwnerUid makes the loop accept a contact whatever its current owner.
          sOldOwnerUid = .OldOwnerUid
          sNewOwnerUid = .NewOwnerUid
        End With
        frmGetNewOwner.Close()
      End Using

      If bCancel = False Then
        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Using frm As New frmStopPercent
          frm.Text = "Set Contact Owner"
          frm.SetMessage("Setting new owner to " & gUserCache.GetFirstLast(sNewOwnerUid))

          frm.PercentOn()

          frm.StartModalSim(mainform)

          For i As Integer = 0 To uSR.Count - 1
            If frm.Stopped Then Exit For
            Dim sEntryID = uSR(i)

            Dim sMsg = ""
            ' A contact that can't be read is skipped silently: its message stays in sMsg and
            ' never reaches msg, so the loop goes on.
            Dim _Contact = GetContactApi(sEntryID, sMsg)
            If _Contact IsNot Nothing Then
              ' A contact that already has the new owner, or (unless Any User was chosen) another
              ' owner than the one to remove, compared ignoring case, is not written and not counted.
              If Not _Contact.OwnerUid.Equals(sNewOwnerUid, StringComparison.OrdinalIgnoreCase) AndAlso (sOldOwnerUid = "" OrElse _Contact.OwnerUid.Equals(sOldOwnerUid, StringComparison.OrdinalIgnoreCase)) Then
                If SetContactOwnerApi(sEntryID, sNewOwnerUid, sMsg) = True Then
                  nChanged += 1
                Else
                  ' Permissions issues are covered in SetContactOwnerApi
                  If String.IsNullOrWhiteSpace(sMsg) = False Then
                    msg = sMsg
                    Exit For
                  End If
                End If
              End If
            End If

            ' Progress is reported as i of Count-1; with 5 entries the passes report 0 through 4
            ' of 4.
            frm.SetPercent(i, uSR.Count - 1, False)

          Next
          frm.StopModalSim()
          frm.Close()
        End Using

      End If

      Windows.Forms.Cursor.Current = Cursors.Default

      If nChanged > 0 Then
        ' The column cache is cleared before the redraw so that rows are not drawn from cached
        ' column data.
        mainform.SRDisplay.ClearColumnDataCacheAll()
        mainform.SRDisplay.DrawDisplay(-1)
      End If

      Dim s As String = ""
      ' Example: a failure after 3 successful writes shows the error line and its message, then "3
      ' contacts were changed."; a cancelled dialog still shows "No contacts were changed."
      If rtn <> 0 OrElse String.IsNullOrWhiteSpace(msg) = False Then s = "An error occurred during this operation." & Environment.NewLine & msg & Environment.NewLine & Environment.NewLine
      If nChanged = 1 Then
        s = s & "1 contact was changed." & Environment.NewLine & Environment.NewLine
      ElseIf nChanged > 0 Then
        s = s & nChanged.ToString & " contacts were changed." & Environment.NewLine & Environment.NewLine
      Else
        s = s & "No contacts were changed." & Environment.NewLine & Environment.NewLine
      End If

      oaMsgBox(mainform, s, "")

    Catch ex As Exception
      rtn = -101
      oaMsgBox(mainform, ex.ToString, "")
    End Try

    ' Runs after both the normal path and the Catch, so the main form is re-enabled however the
    ' Try ended.
    mainform.Enabled = True

    Return rtn

  End Function

#Region "Save and Get"


  ''' <summary>
  ''' A PermissionDenied result becomes Nothing, with a message picked by checking NotFound, then
  ''' AlreadyDeleted.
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
  ''' msg is cleared first, so False with an empty msg means no change without an error, and the
  ''' loop skips that contact instead of stopping; here the fallback text for a denied write is
  ''' "can't be accessed".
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
          msg = "The contact can't be accessed"
        End If
        Return False
      Else
        Return _Contact.IsChanged
      End If
    End If

    Return False

  End Function

#End Region

End Module
End Namespace
