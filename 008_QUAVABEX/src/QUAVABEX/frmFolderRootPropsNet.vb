' Shows a properties dialog for a folder-cache root. SetupForm keeps the root, sets the icon and
' name label, and picks a description by testing the root's kind flags in a fixed order. It then
' adds a note about access limits. Its Boolean result tells the caller whether any flag matched.
' Cancel only hides the form, so the caller still owns it.
Namespace QUAVABEX
Public Class frmFolderRootPropsNet

    Private mRoot As DorvaZa.FolderCache.RootItem
    Public Sub New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Returns False when no flag matches, and lblRoot then keeps its designer text. Only the first
    ''' true flag counts, so a root with several flags gets the earliest branch.
    ''' </summary>
    Public Function SetupForm(ByVal root As DorvaZa.FolderCache.RootItem) As Boolean
        mRoot = root

        Icon = My.Resources.ico101

        lblName.Text = mRoot.Name

        Dim rootdesc = ""
        Dim noDesc As Boolean

        If root.IsAllContacts Then
            rootdesc = "This contains all contacts in the account."
        ElseIf root.IsPublicFolders Then
            rootdesc = "This contains public folders that are available to all users." _
                       & Environment.NewLine & Environment.NewLine _
                       & "Your ability to access these public folders may be limited."
        ElseIf root.IsSharedFolders Then
            rootdesc = "This contains the folders that other users have given you access to."
        ElseIf root.IsMyPB Then
            rootdesc = "This is your personal phone book."
        ElseIf root.IsMyFolders Then
            rootdesc = "This folders you have created, or someone created for you."
        ElseIf root.IsProxyPB Then
            rootdesc = "This is the personal phone book of another user that you are proxy to."
        ElseIf root.IsProxyFolders Then
            rootdesc = "This contains the folders of another user that you have access to."
        Else
            noDesc = True
        End If

        ' rootdesc starts empty and is set only in a matching branch, so this test skips the
        ' no-description case.
        If rootdesc.Length > 0 Then
            lblRoot.Text = rootdesc _
                               & Environment.NewLine & Environment.NewLine _
                               & "Your ability to find or modify a contact in this folder may be limited, depending on the access level set by the owner of the contact."
        End If

        Return Not noDesc

    End Function

    Private Sub cmdCancel_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdCancel.Click
        ' Errors while hiding are ignored. Hide keeps the form alive for reuse or disposal.
        On Error Resume Next
        Me.Hide()
    End Sub

End Class
End Namespace
