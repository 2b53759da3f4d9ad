' Runs a dialog that collects the name, company, notes and copy options for a new contact in a
' shared FormModels.NewCopyContact model. The caller must call SetupForm before showing the form.
' SetupForm keeps the model, resets its result flags to "cancel", configures six text boxes from a
' server field list and then loads the model's values into the controls. Each save button checks
' that a name or company is present, writes the trimmed values back into the same model object,
' sets a particular mix of Result_DoSave, Result_DoFind and Result_DoEdit, and closes the form.
' The caller reads those flags afterwards.
Namespace QUAVABEX
Public Class NewCopyContactForm
    Public ErrorDescription As String

    Private mModel As FormModels.NewCopyContact

    ''' <summary>
    ''' Returns 0 on success, -102 for a missing model or any exception, and -101 when the
    ''' field-list request fails; ErrorDescription then holds the reason.
    ''' </summary>
    Public Function SetupForm(ByVal model As FormModels.NewCopyContact) As Integer
        Dim rtn As Integer
        Try
            Me.ErrorDescription = ""
            Me.Icon = My.Resources.ico101

            If model Is Nothing Then
                Me.ErrorDescription = "Model is not set"
                rtn = -102
            Else
                mModel = model
                'sets the results to cancel
                mModel.Result_DoSave = False
                mModel.Result_DoFind = False
                mModel.Result_DoEdit = False
            End If

            If rtn = 0 Then
                rtn = SetupFields()
            End If

            ' Runs after SetupFields, so the model's values replace the server defaults; a model
            ' FirstName of "" leaves txtFirst empty even if the list supplied a default.
            If rtn = 0 Then
                Me.CopyModelToForm()
            End If
        Catch ex As Exception
            rtn = -102
            Me.ErrorDescription = ex.ToString
        End Try
        Return rtn
    End Function


    ''' <summary>
    ''' Asks the API for the new-contact field list and applies each entry's text format, default
    ''' text and dropdown choices to the matching text box; IDs with no matching editor are ignored.
    ''' </summary>
    Private Function SetupFields() As Integer

        Dim request As New DorvaZa.FieldList.ContactNewListRequest
        request.aid = ApiCredentials.gApiAid
        request.sid = ApiCredentials.gApiSid
        request.tzid = System.TimeZoneInfo.Local.Id

        Dim apiListResult As DorvaZa.FieldList.ContactNewListResult
        Dim apiClient = New OaApiClient.FieldList.ContactNewList(ApiHttpClient.gApiHttpClient)

        Dim rtn As Integer = apiClient.DoAction(request)
        ' Any nonzero result from DoAction is treated as an HTTP failure, and its message is kept
        ' for the caller.
        If rtn <> 0 Then
            Me.ErrorDescription = apiClient.HttpError.Message
            Return -101
        End If

        apiListResult = apiClient.ResultObject
        ' When Fields is Nothing, the null-conditional Count yields Nothing, the comparison is not
        ' True, and the loop is skipped without error.
        If apiListResult.Fields?.Count > 0 Then
            For Each ListItem In apiListResult.Fields
                Dim fld = GetFieldEditor(ListItem.FieldID)
                If fld IsNot Nothing Then
                    fld.FieldTextFormat = ListItem.TextFormat
                    fld.Text = ListItem.DefaultValue

                    ' An entry with no dropdowns, or a null list, sets ListItems to Nothing so the
                    ' box acts as free text.
                    If ListItem.Dropdowns?.Count > 0 Then
                        Dim dds As New List(Of FieldDropdownItem)
                        For Each dd In ListItem.Dropdowns
                            dds.Add(New FieldDropdownItem With {
                                .ListValue = dd.ListValue,
                                .Description = dd.Description
                            })
                        Next
                        fld.ListItems = dds
                    Else
                        fld.ListItems = Nothing
                    End If
                End If
            Next
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Maps a field ID to one of six text boxes; blank or unknown IDs return Nothing.
    ''' </summary>
    Private Function GetFieldEditor(id As String) As FieldTextBox
        If Not String.IsNullOrWhiteSpace(id) Then
            Select Case id
                Case "{00000000-0000-0000-0000-200300000000}"
                    Return Me.txtTitle
                Case "{00000000-0000-0000-0000-200400000000}"
                    Return Me.txtFirst
                Case "{00000000-0000-0000-0000-200500000000}"
                    Return Me.txtMiddle
                Case "{00000000-0000-0000-0000-200600000000}"
                    Return Me.txtLast
                Case "{00000000-0000-0000-0000-200700000000}"
                    Return Me.txtPost
                Case "{00000000-0000-0000-0000-200900000000}"
                    Return Me.txtCompany
            End Select
        End If
        Return Nothing
    End Function


    Private Sub CopyModelToForm()
        With mModel
            chkAddToMyPB.Checked = .AddToMyPB
            txtTitle.Text = .Title
            txtFirst.Text = .FirstName
            txtMiddle.Text = .MiddleName
            txtLast.Text = .LastName
            txtPost.Text = .PostName
            txtCompany.Text = .Company
            txtNotes.Text = .Notes
            chkCopyAddress.Checked = .CopyAddress
            chkCopyPhone.Checked = .CopyPhone
            chkCopyEmail.Checked = .CopyEmail
            chkCopyWeb.Checked = .CopyWeb
            chkCopyCats.Checked = .CopyCats
            chkCopyFolders.Checked = .CopyFolders
            chkCopyCustom.Checked = .CopyCustom
        End With
    End Sub

    ''' <summary>
    ''' Text values are trimmed on the way back, so "  Smith " is stored as "Smith".
    ''' </summary>
    Private Sub CopyToModel()
        With mModel
            .AddToMyPB = chkAddToMyPB.Checked
            .Title = txtTitle.Text.Trim
            .FirstName = txtFirst.Text.Trim
            .MiddleName = txtMiddle.Text.Trim
            .LastName = txtLast.Text.Trim
            .PostName = txtPost.Text.Trim
            .Company = txtCompany.Text.Trim
            .Notes = txtNotes.Text.Trim
            .CopyAddress = chkCopyAddress.Checked
            .CopyPhone = chkCopyPhone.Checked
            .CopyEmail = chkCopyEmail.Checked
            .CopyWeb = chkCopyWeb.Checked
            .CopyCats = chkCopyCats.Checked
            .CopyFolders = chkCopyFolders.Checked
            .CopyCustom = chkCopyCustom.Checked
        End With
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' All three flags go false, so the caller treats the result as no save.
        mModel.Result_DoSave = False
        mModel.Result_DoFind = False
        mModel.Result_DoEdit = False
        Me.Close()
    End Sub


    ''' <summary>
    ''' Saves and asks the caller to open the contact for editing: DoSave and DoEdit become True and
    ''' DoFind becomes False.
    ''' </summary>
    Private Sub btnSaveAndEdit_Click(sender As Object, e As EventArgs) Handles btnSaveAndEdit.Click
        Try
            ' Validation runs before CopyToModel, so a rejected attempt leaves the model and its
            ' cancel flags unchanged.
            If Me.IsBlank Then
                oaMsgBox(Me, "You must enter a name and/or company.", "")
                Return
            End If
            Me.CopyToModel()
            mModel.Result_DoSave = True
            mModel.Result_DoFind = False
            mModel.Result_DoEdit = True
            Me.Close()
        Catch ex As Exception
            oaMsgBox(Me, ex.ToString, "")
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the edit button, except DoFind becomes True and DoEdit stays False.
    ''' </summary>
    Private Sub btnSaveAndFind_Click(sender As Object, e As EventArgs) Handles btnSaveAndFind.Click
        Try
            If Me.IsBlank Then
                oaMsgBox(Me, "You must enter a name and/or company.", "")
                Return
            End If
            Me.CopyToModel()
            mModel.Result_DoSave = True
            mModel.Result_DoFind = True
            mModel.Result_DoEdit = False
            Me.Close()
        Catch ex As Exception
            oaMsgBox(Me, ex.ToString, "")
        End Try
    End Sub


    ''' <summary>
    ''' Plain save: only DoSave becomes True.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Try
            If Me.IsBlank Then
                oaMsgBox(Me, "You must enter a name and/or company.", "")
                Return
            End If
            Me.CopyToModel()
            mModel.Result_DoSave = True
            mModel.Result_DoFind = False
            mModel.Result_DoEdit = False
            Me.Close()
        Catch ex As Exception
            oaMsgBox(Me, ex.ToString, "")
        End Try
    End Sub

    ''' <summary>
    ''' Only first name, last name and company count. A contact with just a middle name "J" or just
    ''' a title is still blank and gets rejected.
    ''' </summary>
    Public Function IsBlank() As Boolean
        Return String.IsNullOrWhiteSpace(Me.txtFirst.Text) AndAlso
                    String.IsNullOrWhiteSpace(Me.txtLast.Text) AndAlso
                    String.IsNullOrWhiteSpace(Me.txtCompany.Text)
    End Function


    Private Sub NewContactEditFormEx_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        On Error Resume Next
        ' F2 toggles the auto-text check box, which in turn updates the text boxes through its
        ' CheckedChanged handler.
        If e.KeyCode = Keys.F2 Then
            chkAutoText.Checked = Not chkAutoText.Checked
        End If
    End Sub

    Private Sub chkAutoText_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutoText.CheckedChanged
        On Error Resume Next
        ' The checked state goes straight into DisableAutoText on the six field boxes; the notes
        ' box is not included.
        Dim value = chkAutoText.Checked
        txtTitle.DisableAutoText = value
        txtFirst.DisableAutoText = value
        txtMiddle.DisableAutoText = value
        txtLast.DisableAutoText = value
        txtPost.DisableAutoText = value
        txtCompany.DisableAutoText = value
    End Sub

End Class
End Namespace
