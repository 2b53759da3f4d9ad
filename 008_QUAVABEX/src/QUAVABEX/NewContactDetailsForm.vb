' Shows a read-only summary of one API contact. The caller assigns ContactApi and then calls
' SetupFormApi, which fills the heading and the details text. Cancel closes the form.
Namespace QUAVABEX
Public Class NewContactDetailsForm
    ''' <summary>
    ''' Contact to be displayed
    ''' </summary>
    Public ContactApi As DorvaZa.Contact.EditGetResult

    ''' <summary>
    ''' display form
    ''' </summary>
    Public Sub SetupFormApi()
        ' SetupFormApi must run only after ContactApi is set.
        If ContactApi Is Nothing Then
            Throw New Exception("Contact object is nothing")
        End If

        Me.Icon = My.Resources.ico101

        lblHeading.Text = ApiContactNameItem.FormatFirstLastOrCompany(ContactApi.Name)
        txtDetails.Text = ApiContactFormat.FormatContactInfo(ContactApi, True, True, False)
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
End Namespace
