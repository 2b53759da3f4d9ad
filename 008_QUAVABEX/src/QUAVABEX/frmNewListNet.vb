Namespace QUAVABEX
''' <summary>
''' Asks the name of a new list. The caller creates the list when bContinue is True, with NewListName.
''' </summary>
Public Class frmNewListNet
    ''' <summary>
    ''' bContinue is True, and NewListName non-empty, only after OK with a non-blank name; Cancel
    ''' clears both.
    ''' </summary>
    Public bContinue As Boolean
    Public NewListName As String = ""

    Public Sub SetupForm(ByVal sParentFullName As String)
        On Error Resume Next
        Me.Icon = My.Resources.ico101
        bContinue = False
        NewListName = ""
        ' The parent's full name is shown only for context and is not returned.
        lblParent.Text = sParentFullName
        txtName.Text = ""
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdCancel.Click
        On Error Resume Next
        bContinue = False
        NewListName = ""
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdOK.Click
        On Error Resume Next
        ' The name is trimmed, so " Sales " becomes "Sales". A name of only spaces is rejected,
        ' and the form stays open.
        Dim sName As String = txtName.Text.Trim
        If sName.Length = 0 Then
            oaMsgBox(Me, "You must enter a name for the list.", "")
            txtName.Focus()
            Exit Sub
        End If
        NewListName = sName
        bContinue = True
        Me.Close()
    End Sub
End Class
End Namespace
