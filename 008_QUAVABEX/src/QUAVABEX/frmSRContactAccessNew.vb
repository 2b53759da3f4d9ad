' Asks the user to choose one contact access level and confirm it, then leaves the result in the
' public fields. The form hides rather than closes, so the fields stay readable afterwards. OK
' proceeds only when the Confirm box is checked. It then clears the five flags and sets the one
' that matches the checked option, and stores that option's caption in SelectDescription. Cancel
' sets bContinue to False. SetupForm sets the icon and preselects the public option.
Namespace QUAVABEX
Public Class frmSRContactAccessNew

    Public bContinue As Boolean
    Public IsOwnerOnly As Boolean
    Public IsProxyOnly As Boolean
    Public IsPublic As Boolean
    Public IsPublicReadOnly As Boolean
    Public IsPublicInfoReadOnly As Boolean
    Public SelectDescription As String

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        On Error Resume Next

        bContinue = False
        Me.Hide()

    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        On Error Resume Next

        If chkConfirm.Checked = True Then
            bContinue = True
            ' Clearing every flag first means a reused instance never reports two levels from an
            ' earlier choice.
            IsOwnerOnly = False
            IsProxyOnly = False
            IsPublic = False
            IsPublicReadOnly = False
            IsPublicInfoReadOnly = False

            If optContactAccess0.Checked = True Then
                IsOwnerOnly = True
                SelectDescription = optContactAccess0.Text
            ElseIf optContactAccess1.Checked = True Then
                IsProxyOnly = True
                SelectDescription = optContactAccess1.Text
            ElseIf optContactAccess3.Checked = True Then
                IsPublicReadOnly = True
                SelectDescription = optContactAccess3.Text
            ElseIf optContactAccess4.Checked = True Then
                IsPublicInfoReadOnly = True
                SelectDescription = optContactAccess4.Text
            Else
                IsPublic = True
                SelectDescription = optContactAccess2.Text
            End If

            Me.Hide()
        Else
            ' The form stays visible here, so the user can check the box and press OK again.
            bContinue = False
            MAIN1.oaMsgBox(Me, "You must check the 'Confirm' option to continue.", "")
        End If

    End Sub

    Public Sub SetupForm()
        On Error Resume Next

        Me.Icon = My.Resources.ico101

        ' This default matches the Else fallback in cmdOK_Click.
        optContactAccess2.Checked = True

    End Sub

End Class
End Namespace
