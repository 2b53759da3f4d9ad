' Shows a message in a dialog and records whether the user continued or cancelled; callers run
' SetupForm, show the form, then read IsOK after a button hides it.
Namespace QUAVABEX
Public Class frmAccMergeFailures
    Private mbIsOK As Boolean

    Public ReadOnly Property IsOK() As Boolean
        Get
            IsOK = mbIsOK
        End Get
    End Property

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        On Error Resume Next

        mbIsOK = False
        Hide()

        Exit Sub
    End Sub

    Private Sub cmdCont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCont.Click

        On Error Resume Next

        mbIsOK = True
        Hide()

        Exit Sub
    End Sub

    Public Sub SetupForm(ByVal sMessage As String)

        On Error Resume Next

        ' Resetting here makes a reused instance default to cancel.
        mbIsOK = False

        Icon = My.Resources.ico101
        txtMsg.Text = sMessage

        Exit Sub
    End Sub
End Class
End Namespace
