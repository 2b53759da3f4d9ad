' Dialog asking which of two named parties referred the other. The caller runs SetupForm with both
' names, shows the form, then reads Saved and AReferredB once it closes. SetupForm returns 0 on
' success, since its result is left unassigned, or -101 with ErrorDescription set.
Namespace QUAVABEX
Public Class frmEMReferralLinkNew

    Public ErrorDescription As String
    Public Saved As Boolean
    Public AReferredB As Boolean

    Public Function SetupForm(NameA As String, NameB As String) As Integer

        Try
            'assume success
            ErrorDescription = ""
            Saved = False

            '-----------
            'form
            '-----------
            Me.Icon = My.Resources.ico101

            Me.RadioButton1.Text = NameA & Environment.NewLine & "   referred" & Environment.NewLine & NameB
            Me.RadioButton2.Text = NameB & Environment.NewLine & "   referred" & Environment.NewLine & NameA
            ' Because the first option is preselected, saving without a change records that NameA
            ' referred NameB.
            Me.RadioButton1.Checked = True

        Catch ex As Exception
            SetupForm = -101
            ErrorDescription = ex.ToString
        End Try

    End Function


    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Try
            Me.Saved = False
            Me.Close()

        Catch ex As Exception
            oaMsgBox(Me, ex.ToString, "")
        End Try
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            ' True means NameA referred NameB. False means the reverse.
            Me.AReferredB = Me.RadioButton1.Checked
            Me.Saved = True
            Me.Close()

        Catch ex As Exception
            oaMsgBox(Me, ex.ToString, "")
        End Try
    End Sub

End Class
End Namespace
