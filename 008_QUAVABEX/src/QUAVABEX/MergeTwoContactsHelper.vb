' Lets the user pick which of two contacts to keep before a merge. SelectContact fetches both
' contacts, shows a summary of each in MergeTwoContactsForm, and maps the choice onto DoMerge,
' KeepEntryID and DeleteEntryID. The caller reads those properties after a return of 0, and
' DoMerge stays False if neither contact was chosen. Any fetch or validation failure is thrown as
' an exception and turned into -512 with ErrorDescription set.
Namespace QUAVABEX
Public Class MergeTwoContactsHelper

    Public Property ErrorDescription As String
    Public Property DoMerge As Boolean
    Public Property KeepEntryID As String
    Public Property DeleteEntryID As String


    Public Function SelectContact(ByVal uParentForm As System.Windows.Forms.Form _
                                , ByVal sEntryID1 As String, ByVal sEntryID2 As String) As Integer
        Dim iReturn As Integer
        Try
            ErrorDescription = ""

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' The outputs are reset on every call, so a failed call or a cancelled choice never
            ' leaves a previous pair in place.
            DoMerge = False
            KeepEntryID = ""
            DeleteEntryID = ""

            ' This runs before the form is created, so an invalid, missing, deleted or forbidden
            ' contact aborts the call without showing a dialog.
            Dim model As FormModels.DupMergeContacts = GetModelApi(sEntryID1, sEntryID2)

            Using aForm As New MergeTwoContactsForm
                iReturn = aForm.SetupForm(model)
                If iReturn <> 0 Then
                    ErrorDescription = aForm.ErrorDescription
                Else
                    System.Windows.Forms.Cursor.Current = Cursors.Default
                    aForm.ShowDialog(uParentForm)

                    ' The choice of contact 1 is checked first, so if both flags were set, contact
                    ' 1 would be kept.
                    If model.Result_KeepContact1 Then
                        DoMerge = True
                        KeepEntryID = model.ContactID1
                        DeleteEntryID = model.ContactID2
                    ElseIf model.Result_KeepContact2 Then
                        DoMerge = True
                        KeepEntryID = model.ContactID2
                        DeleteEntryID = model.ContactID1
                    End If
                End If

            End Using

        Catch ex As Exception
            ErrorDescription = "SelectContact Error: " & ex.ToString
            iReturn = -512
        End Try

        System.Windows.Forms.Cursor.Current = Cursors.Default
        Return iReturn
    End Function

    Private Function GetModelApi(ByVal sEntryID1 As String, ByVal sEntryID2 As String) As FormModels.DupMergeContacts
        Dim result1 = GetContactApi(sEntryID1)
        Dim result2 = GetContactApi(sEntryID2)

        Dim model As New FormModels.DupMergeContacts
        With model
            .ContactID1 = sEntryID1
            .ContactID2 = sEntryID2
            .ContactText1 = ContactTextApi(result1)
            .ContactText2 = ContactTextApi(result2)
        End With
        Return model

    End Function
    Private Function GetContactApi(ByVal eid As String) As DorvaZa.Contact.EditGetResult
        ' The ID must be a valid, non-null GUID in the "B" format before any API call is made.
        If Not AccGuidHelper.IsValidGuidAndNotNullGuid(eid, "B") Then Throw New Exception("Invalid EntryID")

        Dim sErrorDescription As String = ""

        Dim result As DorvaZa.Contact.EditGetResult =
                ApiContactItem.GetContact(eid, True, True, True, False, True, sErrorDescription)
        If result Is Nothing Then Throw New Exception(sErrorDescription)

        ' NotFound and AlreadyDeleted are examined only when PermissionDenied is set. They refine
        ' the error message for a refused contact and aren't checked on their own.
        If result.PermissionDenied Then
            If result.NotFound Then
                Throw New Exception("Contact Not found")
            ElseIf result.AlreadyDeleted Then
                Throw New Exception("The contact is deleted")
            Else
                Throw New Exception("Contact access permission denied")
            End If
        End If

        Return result

    End Function
    Private Function ContactTextApi(ByVal c As DorvaZa.Contact.EditGetResult) As String
        ' The creation date is converted from UTC to local time, followed by a blank line and then
        ' the formatted contact details.
        Return String.Format("Created: {0}{1}{2}",
                c.Details.CreateUTCDate.ToLocalTime,
                Environment.NewLine & Environment.NewLine,
                ApiContactFormat.FormatContactInfo(c, False, False, False))

    End Function
End Class
End Namespace
