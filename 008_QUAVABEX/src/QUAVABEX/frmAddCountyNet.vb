Namespace QUAVABEX
''' <summary>
''' Confirms adding the county to the addresses of the contacts in the Current Search Result.
''' bOK is True to go on; bReplace asks to replace counties already filled in.
''' </summary>
Public Class frmAddCountyNet
    Public bOK As Boolean
    Public bReplace As Boolean

    Public Sub SetupForm()
        On Error Resume Next
        Me.Icon = My.Resources.ico101
        bOK = False
        bReplace = False
        chkReplace.Checked = False
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdCancel.Click
        On Error Resume Next
        bOK = False
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdOK.Click
        On Error Resume Next
        bReplace = chkReplace.Checked
        bOK = True
        Me.Close()
    End Sub
End Class
End Namespace
