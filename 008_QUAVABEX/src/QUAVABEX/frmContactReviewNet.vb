Option Strict Off
Option Explicit On
Namespace QUAVABEX
Friend Class frmContactReviewNet
    Inherits System.Windows.Forms.Form

    Public ErrorDescription As String

    ''' <summary>
    ''' Set True only by cmdEdit. The caller opens the contact editor after the form is closed.
    ''' </summary>
    Public Property DoEditContact As Boolean

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        On Error Resume Next
        Me.Close()
    End Sub

    Private Sub cmdEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEdit.Click
        On Error Resume Next
        DoEditContact = True
        Me.Close()
    End Sub

    Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click
        On Error Resume Next
        PrintReview()
    End Sub

    ''' <summary>
    ''' Prints the review text at once, before the form is shown.
    ''' </summary>
    Public Sub SetupForPrint()
        On Error Resume Next
        PrintReview()
    End Sub

    Private Sub PrintReview()
        On Error Resume Next
        Cursor.Current = Cursors.WaitCursor
        Dim oPrint As New AccPrintPBWizard20
        If oPrint.PrintReviewContact(gDbmainFrm, txtContact.Text, gDbmainFrm.CurrentUserID) <> 0 Then
            oaMsgBox(Me, oPrint.ErrorDescription, "")
        End If
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Returns -1 for an ID that is not a valid non-empty GUID, -2 when the contact can't be
    ''' loaded or read, -44 for an unexpected error, and 0 otherwise. The reason text is in
    ''' ErrorDescription, and is shown here.
    ''' </summary>
    Public Function ReviewEntry(ByVal sEntryID As String) As Integer
        Dim v As Integer
        Dim sErrDesc As String
        Dim msg As String
        On Error GoTo PROC_ERR
        sErrDesc = ""
        Me.DoEditContact = False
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
                v = -2
            ElseIf EditGetResult.PermissionDenied Then
                If EditGetResult.NotFound Then
                    sErrDesc = "Contact not found"
                ElseIf EditGetResult.AlreadyDeleted Then
                    sErrDesc = "The contact is deleted"
                Else
                    sErrDesc = "Permission denied"
                End If
                v = -2
            Else
                msg = QUAVABEX.ApiContactFormat.FormatContactInfo(EditGetResult, True, False, False)
            End If
        End If

        If v = 0 Then
            If msg.Length > 32000 Then msg = msg.Substring(0, 32000) & System.Environment.NewLine & System.Environment.NewLine & "...REVIEW LIMIT - DATA TRUNCATED..."

            txtContact.Text = msg
            txtContact.SelectionStart = 0 ' to top
            txtContact.SelectionLength = 0 ' we don't need to select anything
        End If
PROC_EXIT:
        On Error Resume Next
        ErrorDescription = sErrDesc
        If v <> 0 Then oaMsgBox(Nothing, sErrDesc, "")
        ReviewEntry = v
        Exit Function
PROC_ERR:
        sErrDesc = "Unable to review the contact." & System.Environment.NewLine & Err.Description
        v = -44
        Resume PROC_EXIT
    End Function
End Class
End Namespace
