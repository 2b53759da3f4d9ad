Namespace QUAVABEX
''' <summary>
''' Tells what setting the Company Link does to the Current Search Result. bCancel stays True
''' unless the user continues.
''' </summary>
Public Class frmGroupSetCompanyLinkNet
    Public bCancel As Boolean = True

    Public Sub SetupForm()
        On Error Resume Next
        Me.Icon = My.Resources.ico101
        bCancel = True
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdCancel.Click
        On Error Resume Next
        bCancel = True
        Me.Close()
    End Sub

    Private Sub cmdContinue_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdContinue.Click
        On Error Resume Next
        bCancel = False
        Me.Close()
    End Sub
End Class
End Namespace
