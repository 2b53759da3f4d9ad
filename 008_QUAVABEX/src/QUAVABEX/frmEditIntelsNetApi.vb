' Shows the notations attached to one contact in a grid and lets the user add or delete them
' through the web API. Results go back to the caller through the IsChanged and DoEditContact
' flags. SetupForm must run first, because it stores the contact and the notation list that every
' other handler reads. The add and delete handlers change the stored list only after the server
' accepts the change, then call LoadList. LoadList rebuilds the grid from that list, uses
' ColumnValues to format each row, and selects the newest row.
Option Compare Text


Namespace QUAVABEX
Public Class frmEditIntelsNetApi
	Inherits System.Windows.Forms.Form

	Private Const mcColumnCount = 3
	Private Const mcDateFormat = "yyyy-MM-dd HH:mm:ss"

	''' <summary>
	''' SetupForm resets this to False, and it becomes True after each successful add or delete, so
	''' the caller knows to refresh.
	''' </summary>
	Public Property IsChanged As Boolean
	''' <summary>
	''' Becomes True only through cmdEditContact when the contact grants CanEditInfo, and both ways
	''' of leaving the form hide it rather than close it.
	''' </summary>
	Public Property DoEditContact As Boolean

	Private msMyUid As String 'contains my userid

	Private mContact As DorvaZa.Contact.EditGetResult
	Private mIntels As DorvaZa.ContactNotation.GetListResult

	Public Sub SetupForm(uContact As DorvaZa.Contact.EditGetResult, intels As DorvaZa.ContactNotation.GetListResult)
		On Error Resume Next

      Me.IsChanged = False
      Me.DoEditContact = False

      Me.Icon = My.Resources.ico101
      Me.msMyUid = gApiUid
      mContact = uContact
      mIntels = intels

      Me.lblHeading.Text = "Notations for " & ApiContactNameItem.FormatFirstLastOrCompany(uContact.Name)

      LoadList()

	End Sub

	''' <summary>
	''' frmLogNet collects the text, and the API is called only if the user confirmed. A nonzero
	''' DoAction result means an HTTP failure, while PermissionDenied is a separate failure reported
	''' by the server.
	''' </summary>
	Private Sub cmdCreateNew_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdCreateNew.Click

		On Error Resume Next

      Dim didCreate As Boolean
      Dim sDescription As String = ""

        Using f As frmLogNet = New frmLogNet()
          With f
             .SetupNewNotation()

             Cursor.Current = System.Windows.Forms.Cursors.Default
             .ShowDialog(Me)
             If .IsOK Then
                didCreate = True
                sDescription = .ItemText
             End If

          End With
       End Using

      If didCreate Then
         Dim request = New DorvaZa.ContactNotation.AddRequest
         request.aid = gApiAid
         request.sid = gApiSid
         request.tzid = TimeZoneInfo.Local.Id
         request.EntryID = mContact.EntryID
         request.Description = sDescription

         Dim dataIn = request

         Dim apiAction = New OaApiClient.ContactNotation.Add(gApiHttpClient)
         Dim ret As Integer = apiAction.DoAction(dataIn)
         If ret <> 0 Then
            oaMsgBox(Me, apiAction.HttpError.Message, "")
         Else
            Dim result = apiAction.ResultObject
            If result.PermissionDenied Then
               oaMsgBox(Me, "Permission denied", "")
            Else
               Me.IsChanged = True

               ' The list can be Nothing when the contact had no notations yet, so it is created
               ' before the returned item is appended.
               If mIntels.ContactNotations Is Nothing Then
                  mIntels.ContactNotations = New List(Of DorvaZa.ContactNotation.ContactNotationItem)
               End If

               mIntels.ContactNotations.Add(result.Item)
               LoadList()
            End If
         End If

      End If

		rbGrid1.Focus()

	End Sub

	''' <summary>
	''' Hiding keeps the form and its flags alive so the caller can read IsChanged after the dialog
	''' returns.
	''' </summary>
	Private Sub cmdDone_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdClose.Click
      Me.DoEditContact = False
      Me.Hide()
	End Sub

	Private Sub cmdEditContact_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdEditContact.Click
      If mContact.Rights.CanEditInfo Then
         Me.DoEditContact = True
         Me.Hide()
         Return
      End If

      oaMsgBox(Me, "You do not have permission to edit the contact.", "")
   End Sub

   Private Sub cmdDelete_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdDelete.Click

		On Error Resume Next

      Dim item = ApiContactNotation.ItemFromRecordID(mIntels, rbGrid1.SelectedKey())

      If item Is Nothing Then
         oaMsgBox(Me, "You must select a valid item to delete.", "")
      End If

      ' Clearing item when permission is missing lets the single "item Is Nothing = False" check
      ' below skip the whole delete path.
      If item Is Nothing = False Then
         If mContact.Rights.CanEditNonInfo = False Then
            item = Nothing
            oaMsgBox(Me, "You do not have permission to delete the selected item.", "")
         End If
      End If

      Dim didDelete As Boolean

      If item Is Nothing = False Then
         Using f As frmLogNet = New frmLogNet()
            f.ItemText = item.Description

            With f
               .SetupDeleteNotation()

               Cursor.Current = System.Windows.Forms.Cursors.Default
               .ShowDialog(Me)
               didDelete = .IsOK
            End With

         End Using

         If didDelete Then
            Dim request = New DorvaZa.ContactNotation.DeleteRequest
            request.aid = gApiAid
            request.sid = gApiSid
            request.tzid = TimeZoneInfo.Local.Id
            request.RecordID = item.RecordID

            Dim dataIn = request

            Dim apiAction = New OaApiClient.ContactNotation.Delete(gApiHttpClient)
            Dim ret As Integer = apiAction.DoAction(dataIn)
            If ret <> 0 Then
               oaMsgBox(Me, apiAction.HttpError.Message, "")
            Else
               Dim result = apiAction.ResultObject
               If result.PermissionDenied Then
                  oaMsgBox(Me, "Permission denied", "")
               Else
                  Me.IsChanged = True

                  ' The local list is updated only after the server confirms the delete, so the
                  ' grid never drops a row that still exists.
                  mIntels.ContactNotations.Remove(item)
                  LoadList()
               End If
            End If
         End If
      End If

      rbGrid1.Focus()

	End Sub

	Private Sub frmEditIntels_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
		On Error Resume Next

		rbGrid1.MaximizeColumn(-1)
	End Sub


   ''' <summary>
   ''' Returns 0 on success or -21 if any step raises an error, and shows nothing when the list is
   ''' empty or missing.
   ''' </summary>
   Private Function LoadList(Optional sSelectKey As String = "") As Integer

      On Error GoTo Err_

      SetColumns()

      If (mIntels?.ContactNotations?.Count > 0) Then

         rbGrid1.BeginLoading()

         Dim sKeyOfTopItem As String = ""
         Dim sTopKeyItem As String = ""

         For Each obj As DorvaZa.ContactNotation.ContactNotationItem In mIntels.ContactNotations
            Dim sKey = obj.RecordID
            Dim sValues() As String = Nothing
            ColumnValues(obj, sValues)

            ' The zero-padded "yyyy-MM-dd HH:mm:ss" text sorts in time order, so a text comparison
            ' finds the latest entry; for example month "09" correctly ranks before "10". Because
            ' the test uses <=, equal timestamps go to the later item in the list.
            If sKeyOfTopItem.Length = 0 Then
               'set the first one to be the top one
               sTopKeyItem = sValues(0)
               sKeyOfTopItem = sKey
            ElseIf StrComp(sTopKeyItem, sValues(0), CompareMethod.Text) <= 0 Then 'we have to sort by date
               'if a newer item, set as top item
               sTopKeyItem = sValues(0)
               sKeyOfTopItem = sKey
            End If

            rbGrid1.AddRow(sKey, sValues)
         Next

         If sKeyOfTopItem.Length > 0 Then
            rbGrid1.SelectRow(sKeyOfTopItem)
         End If

         rbGrid1.EndLoading()
      End If

Exit_:
      On Error Resume Next

Exit Function
Err_:
      LoadList = -21
      Resume Exit_

   End Function

	''' <summary>
	''' Fills sColumns with date, creator and description, and returns -3 if formatting fails. For
	''' example, a Nothing Description raises an error on Replace and leaves the description cell
	''' empty.
	''' </summary>
	Private Function ColumnValues(obj As DorvaZa.ContactNotation.ContactNotationItem, ByRef sColumns() As String) As Integer
		On Error GoTo Err_


		ReDim sColumns(mcColumnCount - 1)

      sColumns(0) = obj.CreateUtcDate.ToLocalTime.ToString(mcDateFormat)
      sColumns(1) = obj.CreateUserName

      Dim sDescrip As String = obj.Description.Replace(vbTab, " ")
      ' Runs of line breaks collapse before each remaining break becomes "/". Three breaks become
      ' one "/". Five become "//", because the first pass turns them into three breaks and the
      ' second pass into two.
      If sDescrip.Contains(Environment.NewLine) Then sDescrip = sDescrip.Replace(Environment.NewLine & Environment.NewLine & Environment.NewLine, Environment.NewLine).Replace(Environment.NewLine & Environment.NewLine, Environment.NewLine).Replace(Environment.NewLine, "/")

      sColumns(2) = sDescrip.Trim

Exit_:

		On Error Resume Next

		Exit Function
Err_:
     ColumnValues = -3
     Resume Exit_
   End Function

	''' <summary>
	''' Clears the grid and redefines its three headers and widths, returning whatever the grid's
	''' SetColumns reports. LoadList calls it first so each reload starts from an empty grid.
	''' </summary>
	Private Function SetColumns() As Integer
		Dim sColumns(mcColumnCount - 1) As String
		Dim iWidths(mcColumnCount - 1) As Integer

		On Error Resume Next

		sColumns(0) = "Date Created"
		sColumns(1) = "Created by"
		sColumns(2) = "Description"

      iWidths(0) = 140
		iWidths(1) = 125
		iWidths(2) = 150


		rbGrid1.Clear()
      SetColumns = rbGrid1.SetColumns(mcColumnCount, sColumns, iWidths, True)
      rbGrid1.SortBy(0, False)

	End Function

End Class
End Namespace
