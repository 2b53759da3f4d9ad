' A dialog form lists the links between one contact and other contacts in a grid, and lets the
' user add or delete links through the web API or ask to edit the contact. The caller must call
' SetupForm first, passing the contact and its current link list; the form stores both and fills
' the grid. Adding and deleting send requests with the shared API credentials. They then change
' the in-memory link list and rebuild the grid from it, with no reload from the server. Closing
' only hides the form, so the caller can still read IsChanged and DoEditContact.
Namespace QUAVABEX
Public Class frmEditContactLinksApi
   Inherits System.Windows.Forms.Form

   Private Const mcColumnCount As Integer = 5
   Const mcDateFormat As String = "yyyy-MM-dd HH:mm:ss"

   ''' <summary>
   ''' Set to True after any successful add or delete, so the caller can tell that the contact's
   ''' links differ from what it passed in.
   ''' </summary>
   Public Property IsChanged As Boolean
   ''' <summary>
   ''' True only when the form was closed through the Edit Contact button by a user with info-edit
   ''' rights; SetupForm and the Close button reset it to False.
   ''' </summary>
   Public Property DoEditContact As Boolean

   Private msMyUid As String
   Private mContact As DorvaZa.Contact.EditGetResult
   Private mLinks As DorvaZa.ContactLink.GetListResult

   Public Sub SetupForm(ByVal uContact As DorvaZa.Contact.EditGetResult, ByVal uLinks As DorvaZa.ContactLink.GetListResult)
      On Error Resume Next

      IsChanged = False
      DoEditContact = False
      Me.Icon = My.Resources.ico101

      msMyUid = ApiCredentials.gApiUid

      mContact = uContact
      mLinks = uLinks
      lblHeading.Text = "Contact Links for " & ApiContactNameItem.FormatFirstLastOrCompany(uContact.Name)

      Call LoadList()
   End Sub

   Private Sub cmdCreateNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCreateNew.Click
      On Error Resume Next

      Dim sContact As String = Nothing
      Dim sId2 As String = Nothing
      Dim bDone As Boolean
      Dim sComment As String = Nothing

      Using frm As New frmFindContactNet
         With frm
            Call .SetupForm("", "", "", False)
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Call .ShowDialog(Me)
            ' The picked contact is used only if its id passes the GUID check in "B" format;
            ' otherwise sId2 stays Nothing and no link dialog or request follows.
            If AccGuidHelper.IsValidGuid(.SelectedEntryID, "B") Then
               sId2 = .SelectedEntryID
               sContact = .SelectedName
            End If
         End With
      End Using

      If sId2 IsNot Nothing Then
         Using frm As New frmInterRel2
            With frm
               Call .SetupFormNet(gDbmainFrm.mContactEditFields)
               .txtContact1.Text = sContact
               ' The picked contact is shown as the first contact and this contact as the second,
               ' matching the request below, where the picked entry is EntryID and IsEntryIDFirst
               ' is True.
               .txtContact2.Text = ApiContactNameItem.FormatFirstLastAndCompany(mContact.Name, " - ")
               System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
               Call .ShowDialog(Me)
               If .bOK Then
                  bDone = True
                  sComment = .Description
               End If
            End With
         End Using
      End If

      If bDone = True Then
         Dim oSend1 As New DorvaZa.ContactLink.AddRequest
         oSend1.aid = ApiCredentials.gApiAid
         oSend1.sid = ApiCredentials.gApiSid
         oSend1.tzid = TimeZoneInfo.Local.Id
         oSend1.EntryID = sId2
         oSend1.LinkedEntryID = mContact.EntryID
         oSend1.IsEntryIDFirst = True
         oSend1.Description = sComment
         Dim oAdd As New OaApiClient.ContactLink.Add(ApiHttpClient.gApiHttpClient)

         ' A zero return from DoAction is treated as success; any other value shows the HTTP error
         ' message and leaves the list unchanged.
         If oAdd.DoAction(oSend1) = 0 Then
            Dim oResult1 As DorvaZa.ContactLink.AddResult = oAdd.ResultObject
            If oResult1.PermissionDenied Then
               oaMsgBox(Me, "Permission denied", "")
            Else
               IsChanged = True
               ' A contact with no links may arrive with a Nothing list, so the list is created
               ' before the returned item is appended.
               If mLinks.ContactLinks Is Nothing Then mLinks.ContactLinks = New List(Of DorvaZa.ContactLink.ContactLinkItem)
               Call mLinks.ContactLinks.Add(oResult1.Item)
               Call LoadList()
            End If

         Else
            Call oaMsgBox(Me, oAdd.HttpError.Message, "")
         End If
      End If

      Call rbGrid1.Focus()
   End Sub

   Private Sub cmdDone_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
      DoEditContact = False
      Me.Hide()
   End Sub

   Private Sub cmdEditContact_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEditContact.Click
      If mContact.Rights.CanEditInfo Then
         DoEditContact = True
         Me.Hide()
      Else
         Call oaMsgBox(Me, "You do not have permission to edit the contact.", "")
      End If

   End Sub

   Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
      On Error Resume Next

      ' The grid's row key is the link's RecordID (set in LoadList), so the selected key maps back
      ' to the link item; with no valid selection the result is Nothing.
      Dim oLink As DorvaZa.ContactLink.ContactLinkItem = ApiContactLink.ItemFromRecordID(mLinks, rbGrid1.SelectedKey)

      If oLink Is Nothing Then oaMsgBox(Me, "You must select a valid item to delete.", "")
      ' Three checks run in order: no selection, no non-info edit rights, then user confirmation.
      ' bDoDelete stays False unless all three pass.
      If oLink IsNot Nothing AndAlso mContact.Rights.CanEditNonInfo = False Then
         oLink = Nothing
         oaMsgBox(Me, "You do not have permission to delete the selected item.", "")
      End If
      Dim bDoDelete As Boolean
      If oLink IsNot Nothing Then bDoDelete = oaMsgBoxYesNo(Me, "Are you sure you want to delete the Contact Link?", "", False, False)

      If bDoDelete Then

         Dim oSend1 As New DorvaZa.ContactLink.DeleteRequest
         oSend1.aid = ApiCredentials.gApiAid
         oSend1.sid = ApiCredentials.gApiSid
         oSend1.tzid = TimeZoneInfo.Local.Id
         oSend1.RecordID = oLink.RecordID
         Dim oDelete As New OaApiClient.ContactLink.Delete(ApiHttpClient.gApiHttpClient)

         If oDelete.DoAction(oSend1) = 0 Then
            Dim oResult1 As DorvaZa.ContactLink.DeleteResult = oDelete.ResultObject
            If oResult1.PermissionDenied Then
               oaMsgBox(Me, "Permission denied", "")
            Else
               IsChanged = True

               ' The object found by the lookup is removed from the in-memory list, so the grid
               ' can be rebuilt without asking the server again.
               Call mLinks.ContactLinks.Remove(oLink)
               Call LoadList()
            End If

         Else
            Call oaMsgBox(Me, oDelete.HttpError.Message, "")
         End If

      End If

      Call rbGrid1.Focus()
   End Sub

   Private Sub frmEditContactLinks_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
      On Error Resume Next

      Call rbGrid1.MaximizeColumn(-1)
   End Sub

   ''' <summary>
   ''' SetColumns clears the grid before each rebuild, so repeated calls never duplicate rows; an
   ''' empty or Nothing list leaves only the headers. The row selected is the one whose first column
   ''' sorts last, ignoring case, and later rows win ties. Example: with "Adams", "Baker", "adams",
   ''' Baker replaces Adams, and "adams" does not replace Baker. The function returns 0 normally and
   ''' -21 on error.
   ''' </summary>
   Private Function LoadList(Optional ByVal sSelectKey As String = "") As Integer
      On Error GoTo ErrorHandler

      Call SetColumns()

      If (mLinks?.ContactLinks?.Count > 0) Then
         Call rbGrid1.BeginLoading()
         Dim sSelIndex As String = ""
         Dim sSelCol As String = ""
         For Each o In mLinks.ContactLinks
            Dim sIndex As String = o.RecordID
            Dim sColumns() As String = Nothing
            Call ColumnValues(o, sColumns)
            If sSelIndex.Length = 0 Then
               sSelCol = sColumns(0)
               sSelIndex = sIndex
            ElseIf StrComp(sSelCol, sColumns(0), CompareMethod.Text) <= 0 Then
               sSelCol = sColumns(0)
               sSelIndex = sIndex
            End If
            Call rbGrid1.AddRow(sIndex, sColumns)
         Next
         If sSelIndex.Length > 0 Then Call rbGrid1.SelectRow(sSelIndex)
         Call rbGrid1.EndLoading()
      End If
ExitHandler:
      On Error Resume Next
      Return LoadList
ErrorHandler:
      LoadList = -21
      Resume ExitHandler
   End Function

   Private Function ColumnValues(ByVal obj As DorvaZa.ContactLink.ContactLinkItem, ByRef sColumns() As String) As Integer
      On Error GoTo ErrorHandler

      ReDim sColumns(5)

      ' The "*" marks which side of the link this contact is on; the other column gets the linked
      ' contact's name.
      If obj.EntryIDA.Equals(mContact.EntryID) Then
         sColumns(0) = "*"
         sColumns(2) = obj.LinkedContactName
      Else
         sColumns(2) = "*"
         sColumns(0) = obj.LinkedContactName
      End If
      Dim s As String = obj.Description.Replace(ControlChars.Tab, " ")
      ' Blank-line runs are collapsed, then each line break becomes "/"; for example "a", two line
      ' breaks, "b" becomes "a" and "b" joined by one break, then "a/b".
      If s.Contains(Environment.NewLine) Then
         s = s.Replace(Environment.NewLine & Environment.NewLine & Environment.NewLine, Environment.NewLine).Replace(Environment.NewLine & Environment.NewLine, Environment.NewLine).Replace(Environment.NewLine, "/")
      End If
      sColumns(1) = s.Trim
      ' The stored UTC creation time is shown in local time, using the fixed format in
      ' mcDateFormat.
      sColumns(3) = obj.CreateUtcDate.ToLocalTime.ToString(mcDateFormat)
      sColumns(4) = obj.CreateUserName

ExitHandler:
      On Error Resume Next
      ' Returns 0 when all columns are filled and -3 if any step raises an error.
      Return ColumnValues
ErrorHandler:
      ColumnValues = -3
      Resume ExitHandler
   End Function

   Private Function SetColumns() As Integer
      On Error Resume Next

      Dim sColumns(4) As String
      Dim iColW() As Integer
      ReDim iColW(mcColumnCount - 1)

      sColumns(0) = "Contact 1"
      sColumns(1) = "Description"
      sColumns(2) = "Contact 2"
      sColumns(3) = "Date Created"
      sColumns(4) = "Created by"

      iColW(0) = 120
      iColW(1) = 170
      iColW(2) = 120
      iColW(3) = 130
      iColW(4) = 130

      Call rbGrid1.Clear()
      ' The grid's return value is passed back to the caller, whose own errors are ignored under
      ' Resume Next.
      SetColumns = rbGrid1.SetColumns(5, sColumns, iColW, True)
      ' Column 3 is Date Created, so rows are ordered by creation time.
      Call rbGrid1.SortBy(3, False)

   End Function
End Class
End Namespace
