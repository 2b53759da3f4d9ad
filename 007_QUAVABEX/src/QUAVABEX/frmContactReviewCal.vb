' Shows a read-only text summary of one contact identified by a GUID string, with an optional Find
' button. ReviewContact validates the ID, loads the contact through ApiContactItem.GetContact,
' formats it with ApiContactFormat.FormatContactInfo, and reports its outcome as a return code
' plus the ErrorDescription field. The Close and Find buttons both just hide the form. Find also
' sets DisplayInPB, which ReviewContact resets to False at the start of each call.
Option Strict Off
Option Explicit On
Namespace QUAVABEX
Friend Class frmContactReviewCal
    Inherits System.Windows.Forms.Form

    Public ErrorDescription As String

    Public Property DisplayInPB As Boolean
    'cal3.0

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        On Error Resume Next
        Me.Hide()
    End Sub

    Private Sub cmdFind_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFind.Click
        On Error Resume Next
        Me.Hide()
        DisplayInPB = True
    End Sub

    ''' <summary>
    ''' Returns 0 on the normal path, -1 when sEntryID is not a valid non-null GUID, and -44 when a
    ''' runtime error jumps to PROC_ERR. When loading fails or permission is denied, v stays 0 and
    ''' the reason is left in ErrorDescription.
    ''' </summary>
    Public Function ReviewContact(ByVal sEntryID As String, ByVal bShowDisplayInPBButton As Boolean) As Integer
        Dim v As Integer
        Dim sErrDesc As String
        Dim msg As String
        On Error GoTo PROC_ERR
        sErrDesc = ""
        Me.DisplayInPB = False
        ErrorDescription = ""
        Me.Icon = My.Resources.ico101
        msg = ""
        Dim EditGetResult As DorvaZa.Contact.EditGetResult = Nothing
        'get the Contact
        If Not AccGuidHelper.IsValidGuidAndNotNullGuid(sEntryID, "B") Then
            sErrDesc = "Unable to review the Contact." & System.Environment.NewLine & System.Environment.NewLine & "Invalid ID Number."
            v = -1
        Else
            EditGetResult = QUAVABEX.ApiContactItem.GetContact(sEntryID, True, True, True, True, False, sErrDesc)
            If EditGetResult Is Nothing Then
                sErrDesc = "Unable to load the Contact." & System.Environment.NewLine & System.Environment.NewLine & sErrDesc
            ElseIf EditGetResult.PermissionDenied Then
                If EditGetResult.NotFound Then
                    sErrDesc = "Contact not found"
                ElseIf EditGetResult.AlreadyDeleted Then
                    sErrDesc = "The contact is deleted"
                Else
                    sErrDesc = "Permission denied"
                End If
            Else
                msg = QUAVABEX.ApiContactFormat.FormatContactInfo(EditGetResult, True, False, False)
            End If
        End If

        ' Do we have a familiar contact
        If v = 0 Then
            'enable/disable the Find/Display in PB button
            cmdFind.Visible = bShowDisplayInPBButton

            ' Further limiting of size
            If msg.Length > 32000 Then msg = msg.Substring(0, 32000) & System.Environment.NewLine & System.Environment.NewLine & "...REVIEW LIMIT - DATA TRUNCATED..."

            txtContact.Text = msg
            txtContact.SelectionStart = 0 ' to top
            txtContact.SelectionLength = 0 ' we don't need to select anything
        End If
PROC_EXIT:
        On Error Resume Next
        ' Both the normal path and PROC_ERR arrive here, so ErrorDescription and the return value
        ' are set in this one place whatever happened.
        ErrorDescription = sErrDesc
        ReviewContact = v
        Exit Function
PROC_ERR:
        sErrDesc = "Unable to review the contact." & System.Environment.NewLine & Err.Description
        v = -44
        Resume PROC_EXIT
    End Function
End Class
End Namespace
