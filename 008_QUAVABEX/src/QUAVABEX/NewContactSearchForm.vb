Imports System.Windows.Forms

Namespace QUAVABEX
''' <summary>
''' First step of a new contact: asks a name and/or company to look for existing contacts.
''' The output is the model: Result_DoSearch with FirstName, LastName and Company, or
''' Result_DoNewContact to skip the search. Closing the window leaves both False.
''' </summary>
Public Class NewContactSearchForm
    Public ErrorDescription As String
    Private mModel As FormModels.NewContactSearch

    ''' <returns>0 = good, else error</returns>
    Public Function SetupForm(model As FormModels.NewContactSearch) As Integer
        Try
            ErrorDescription = ""
            If model Is Nothing Then
                ErrorDescription = "Model is not set"
                Return -102
            End If

            Me.Icon = My.Resources.ico101
            mModel = model
            mModel.Result_DoSearch = False
            mModel.Result_DoNewContact = False

            txtFirstName.Text = mModel.FirstName
            txtLastName.Text = mModel.LastName
            txtCompany.Text = mModel.Company
            Return 0

        Catch ex As Exception
            ErrorDescription = ex.ToString()
            Return -102
        End Try
    End Function

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Dim sFirst As String = txtFirstName.Text.Trim()
        Dim sLast As String = txtLastName.Text.Trim()
        Dim sCompany As String = txtCompany.Text.Trim()
        If sFirst.Length = 0 AndAlso sLast.Length = 0 AndAlso sCompany.Length = 0 Then
            oaMsgBox(Me, "Please enter a name or a company to look for.", "")
            txtFirstName.Focus()
            Return
        End If

        mModel.FirstName = sFirst
        mModel.LastName = sLast
        mModel.Company = sCompany
        mModel.Result_DoSearch = True
        mModel.Result_DoNewContact = False
        Me.Close()
    End Sub

    Private Sub btnNewContact_Click(sender As Object, e As EventArgs) Handles btnNewContact.Click
        mModel.Result_DoSearch = False
        mModel.Result_DoNewContact = True
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        mModel.Result_DoSearch = False
        mModel.Result_DoNewContact = False
        Me.Close()
    End Sub
End Class
End Namespace
