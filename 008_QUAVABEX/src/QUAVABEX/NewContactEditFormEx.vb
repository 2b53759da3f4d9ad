' Runs a dialog that collects a new contact's details into a FormModels.NewContactEdit model
' supplied by the caller. SetupForm must be called before the form is shown: it stores the model,
' clears its three result flags, asks the API for per-field formats, defaults and dropdown lists,
' and then copies the model's values into the text boxes. While the dialog is open, lookups and
' the parse dialog can fill in the address and other fields. The OK, Save-and-Edit and
' Save-and-Find buttons copy the trimmed text back into the same model and set the result flags;
' cancelling clears them, so the caller reads both the data and the outcome from the model after
' the form closes.
Namespace QUAVABEX
Public Class NewContactEditFormEx

    ''' <summary>
    ''' Set to an empty string at the start of SetupForm, and holds the message from the API or the
    ''' exception when SetupForm returns a nonzero code.
    ''' </summary>
    Public ErrorDescription As String

    ''' <summary>
    ''' The caller's model, kept from SetupForm onward; every handler that writes results assumes
    ''' SetupForm succeeded, because this stays Nothing otherwise.
    ''' </summary>
    Dim mModel As FormModels.NewContactEdit
    ''' <summary>
    ''' The text and option from the last successful parse, passed back into the parse dialog so
    ''' that reopening it starts from the previous input for as long as this form lives.
    ''' </summary>
    Dim msParseText As String = ""
    Dim miParseOption As Integer = 0

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Returns 0 on success; a missing model or any exception gives -102, and an API failure in
    ''' SetupFields gives -101, with ErrorDescription set in each case.
    ''' </summary>
    Public Function SetupForm(model As FormModels.NewContactEdit) As Integer

        Dim n As Integer = 0

        Try
            ErrorDescription = ""
            Me.Icon = My.Resources.ico101   'App Icon

            If model Is Nothing Then
                ErrorDescription = "Model is not set"
                n = -102
            Else
                mModel = model
                ' Clears the result flags first, so a form closed without pressing any button
                ' leaves the model reporting no save, find or edit.
                mModel.Result_DoSave = False
                mModel.Result_DoFind = False
                mModel.Result_DoEdit = False
            End If

            ' Each step runs only while n is still 0, so a missing model skips both the API call
            ' and the copy, which would otherwise fail on the Nothing model.
            If n = 0 Then
                n = SetupFields(mModel.UseDefaultValues)
            End If

            If n = 0 Then
                CopyModelToForm()
            End If

        Catch ex As Exception
            ' Any exception, including one from the API call or the field copy, is reported with
            ' the same code as a missing model.
            n = -102
            ErrorDescription = ex.ToString
        End Try

        Return n
    End Function

    ''' <summary>
    ''' Asks the field-list API for the new-contact field definitions and applies each one's text
    ''' format, optional default text and dropdown list to the matching text box; returns 0 when the
    ''' call succeeds, even if no fields come back.
    ''' </summary>
    Private Function SetupFields(bUseDefaultValues As Boolean) As Integer

        ' The request carries the global API identifiers and the local time zone id.
        Dim request As New DorvaZa.FieldList.ContactNewListRequest With {.aid = gApiAid, .sid = gApiSid, .tzid = TimeZoneInfo.Local.Id}

        Dim n As Integer

        Dim api As New OaApiClient.FieldList.ContactNewList(gApiHttpClient)

        ' A nonzero DoAction result is treated as an HTTP failure, and its message becomes
        ' ErrorDescription.
        If api.DoAction(request) <> 0 Then
            ErrorDescription = api.HttpError.Message
            n = -101
        Else

            Dim result As DorvaZa.FieldList.ContactNewListResult = api.ResultObject

            ' A null or empty field list skips the loop, and n keeps its default of 0.
            If result.Fields?.Count > 0 Then

                For Each f As DorvaZa.FieldList.ContactEditStandardItem In result.Fields

                    ' Fields whose id has no text box on this form come back as Nothing and are
                    ' skipped.
                    Dim ft As FieldTextBox = GetFieldEditor(f.FieldID)

                    If Not ft Is Nothing Then

                        ft.FieldTextFormat = f.TextFormat

                        ' Defaults go into the boxes here; CopyModelToForm then decides whether
                        ' the model's values replace them.
                        If bUseDefaultValues Then
                            ft.Text = f.DefaultValue
                        End If

                        ' Each server dropdown item is copied into a FieldDropdownItem with the
                        ' same value and description.
                        If f.Dropdowns?.Count > 0 Then

                            Dim ddlist As New List(Of FieldDropdownItem)
                            For Each dd As DorvaZa.Fields.DropdownItem In f.Dropdowns
                                ddlist.Add(New FieldDropdownItem With {.ListValue = dd.ListValue, .Description = dd.Description})
                            Next

                            ft.ListItems = ddlist

                        Else

                            ' Setting Nothing when a field has no dropdowns clears any list the
                            ' box held before.
                            ft.ListItems = Nothing

                        End If

                    End If

                Next

            End If

        End If

        Return n
    End Function

    ''' <summary>
    ''' Maps a field id string from the API to its text box by exact match of the fixed strings
    ''' below; a blank id or any other value returns Nothing.
    ''' </summary>
    Private Function GetFieldEditor(id As String) As FieldTextBox

        If String.IsNullOrWhiteSpace(id) = False Then

            Select Case id
                Case "{00000000-0000-0000-0000-200300000000}"
                    Return txtTitle
                Case "{00000000-0000-0000-0000-200400000000}"
                    Return txtFirst
                Case "{00000000-0000-0000-0000-200500000000}"
                    Return txtMiddle
                Case "{00000000-0000-0000-0000-200600000000}"
                    Return txtLast
                Case "{00000000-0000-0000-0000-200700000000}"
                    Return txtPost
                Case "{00000000-0000-0000-0000-200900000000}"
                    Return txtCompany
                Case "{00000000-0000-0000-0000-202100000000}"
                    Return txtPosition
                Case "{00000000-0000-0000-0000-202200000000}"
                    Return txtDept
                Case "{00000000-0000-0000-0000-202400000000}"
                    Return txtStreet1
                Case "{00000000-0000-0000-0000-202500000000}"
                    Return txtStreet2
                Case "{00000000-0000-0000-0000-202600000000}"
                    Return txtCity
                Case "{00000000-0000-0000-0000-202700000000}"
                    Return txtState
                Case "{00000000-0000-0000-0000-202800000000}"
                    Return txtZip
                Case "{00000000-0000-0000-0000-203100000000}"
                    Return txtCounty
                Case "{00000000-0000-0000-0000-202900000000}"
                    Return txtCountry
            End Select
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Fills the form from the model in one of two ways, chosen by the model's UseDefaultValues
    ''' flag.
    ''' </summary>
    Private Sub CopyModelToForm()

        ' In default mode only non-blank model values are written, so API defaults survive: with a
        ' server default City of "X" and a blank model City, the box keeps "X"; a model City of
        ' "Y" replaces it.
        If mModel.UseDefaultValues Then

            With mModel

                If String.IsNullOrWhiteSpace(.Title) = False Then
                    txtTitle.Text = .Title
                End If

                If String.IsNullOrWhiteSpace(.FirstName) = False Then
                    txtFirst.Text = .FirstName
                End If

                If String.IsNullOrWhiteSpace(.MiddleName) = False Then
                    txtMiddle.Text = .MiddleName
                End If

                If String.IsNullOrWhiteSpace(.LastName) = False Then
                    txtLast.Text = .LastName
                End If

                If String.IsNullOrWhiteSpace(.PostName) = False Then
                    txtPost.Text = .PostName
                End If

                If String.IsNullOrWhiteSpace(.Company) = False Then
                    txtCompany.Text = .Company
                End If

                If String.IsNullOrWhiteSpace(.PhoneMobile) = False Then
                    txtPhoneMobile.Text = .PhoneMobile
                End If

                If String.IsNullOrWhiteSpace(.PhoneBusiness) = False Then
                    txtPhoneBusiness.Text = .PhoneBusiness
                End If

                If String.IsNullOrWhiteSpace(.PhoneHome) = False Then
                    txtPhoneHome.Text = .PhoneHome
                End If

                If String.IsNullOrWhiteSpace(.PhoneOther) = False Then
                    txtPhoneOther.Text = .PhoneOther
                End If

                If String.IsNullOrWhiteSpace(.Email) = False Then
                    txtEmail.Text = .Email
                End If

                If String.IsNullOrWhiteSpace(.Website) = False Then
                    txtWebsite.Text = .Website
                End If

                ' The address type is always set, because one of the two radio buttons is checked
                ' in both branches.
                If .IsAddressType_Home Then
                    radATypeHome.Checked = True
                Else
                    radATypeBusiness.Checked = True
                End If

                If String.IsNullOrWhiteSpace(.Position) = False Then
                    txtPosition.Text = .Position
                End If

                If String.IsNullOrWhiteSpace(.Dept) = False Then
                    txtDept.Text = .Dept
                End If

                If String.IsNullOrWhiteSpace(.StreetA) = False Then
                    txtStreet1.Text = .StreetA
                End If

                If String.IsNullOrWhiteSpace(.StreetB) = False Then
                    txtStreet2.Text = .StreetB
                End If

                If String.IsNullOrWhiteSpace(.City) = False Then
                    txtCity.Text = .City
                End If

                If String.IsNullOrWhiteSpace(.State) = False Then
                    txtState.Text = .State
                End If

                If String.IsNullOrWhiteSpace(.Zip) = False Then
                    txtZip.Text = .Zip
                End If

                If String.IsNullOrWhiteSpace(.County) = False Then
                    txtCounty.Text = .County
                End If

                If String.IsNullOrWhiteSpace(.Country) = False Then
                    txtCountry.Text = .Country
                End If

                If String.IsNullOrWhiteSpace(.Notes) = False Then
                    txtNotes.Text = .Notes
                End If

            End With

        Else

            ' Without defaults, every model value overwrites its box, blank or not.
            With mModel

                txtTitle.Text = .Title
                txtFirst.Text = .FirstName
                txtMiddle.Text = .MiddleName
                txtLast.Text = .LastName
                txtPost.Text = .PostName
                txtCompany.Text = .Company
                txtPhoneMobile.Text = .PhoneMobile
                txtPhoneBusiness.Text = .PhoneBusiness
                txtPhoneHome.Text = .PhoneHome
                txtPhoneOther.Text = .PhoneOther
                txtEmail.Text = .Email
                txtWebsite.Text = .Website

                If .IsAddressType_Home Then
                    radATypeHome.Checked = True
                Else
                    radATypeBusiness.Checked = True
                End If

                txtPosition.Text = .Position
                txtDept.Text = .Dept
                txtStreet1.Text = .StreetA
                txtStreet2.Text = .StreetB
                txtCity.Text = .City
                txtState.Text = .State
                txtZip.Text = .Zip
                txtCounty.Text = .County
                txtCountry.Text = .Country
                txtNotes.Text = .Notes

            End With

        End If

    End Sub

    ''' <summary>
    ''' Writes the form back into the model with every text trimmed; it runs only after IsBlank has
    ''' passed.
    ''' </summary>
    Private Sub CopyToModel()

        With mModel

            ' The add-to-phonebook checkbox is read here but never set from the model in
            ' CopyModelToForm.
            .AddToMyPB = chkMyPB.Checked
            .Title = txtTitle.Text.Trim
            .FirstName = txtFirst.Text.Trim
            .MiddleName = txtMiddle.Text.Trim
            .LastName = txtLast.Text.Trim
            .PostName = txtPost.Text.Trim
            .Company = txtCompany.Text.Trim
            .PhoneMobile = txtPhoneMobile.Text.Trim
            .PhoneBusiness = txtPhoneBusiness.Text.Trim
            .PhoneHome = txtPhoneHome.Text.Trim
            .PhoneOther = txtPhoneOther.Text.Trim
            .Email = txtEmail.Text.Trim
            .Website = txtWebsite.Text.Trim

            ' Whichever radio button is not Home counts as Business.
            If radATypeHome.Checked Then
                .SetAddressType_Home()
            Else
                .SetAddressType_Business()
            End If

            .Position = txtPosition.Text.Trim
            .Dept = txtDept.Text.Trim
            .StreetA = txtStreet1.Text.Trim
            .StreetB = txtStreet2.Text.Trim
            .City = txtCity.Text.Trim
            .State = txtState.Text.Trim
            .Zip = txtZip.Text.Trim
            .County = txtCounty.Text.Trim
            .Country = txtCountry.Text.Trim
            .Notes = txtNotes.Text.Trim

        End With

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DoCancel()
    End Sub

    ''' <summary>
    ''' Shared by the Cancel button and the Escape key; all three result flags end up False, so the
    ''' caller neither saves nor continues.
    ''' </summary>
    Private Sub DoCancel()

        mModel.Result_DoSave = False
        mModel.Result_DoFind = False
        mModel.Result_DoEdit = False
        Me.Close()

    End Sub

    ''' <summary>
    ''' The three save buttons differ only in the result flags: this one asks for save and edit,
    ''' Save-and-Find asks for save and find, and OK asks for save only.
    ''' </summary>
    Private Sub btnSaveAndEdit_Click(sender As Object, e As EventArgs) Handles btnSaveAndEdit.Click

        Try
            ' The check runs before CopyToModel, so a blank form changes nothing in the model and
            ' stays open.
            If IsBlank() Then
                oaMsgBox(Me, "You must enter a name and/or company.", "")
            Else
                CopyToModel()
                mModel.Result_DoSave = True
                mModel.Result_DoFind = False
                mModel.Result_DoEdit = True
                Me.Close()
            End If
        Catch ex As Exception
            ' An exception is shown to the user and the form stays open.
            oaMsgBox(Me, ex.ToString, "")
        End Try

    End Sub

    Private Sub btnSaveAndFind_Click(sender As Object, e As EventArgs) Handles btnSaveAndFind.Click

        Try
            If IsBlank() Then
                oaMsgBox(Me, "You must enter a name and/or company.", "")
            Else
                CopyToModel()
                mModel.Result_DoSave = True
                mModel.Result_DoFind = True
                mModel.Result_DoEdit = False
                Me.Close()
            End If
        Catch ex As Exception
            oaMsgBox(Me, ex.ToString, "")
        End Try

    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        Try
            If IsBlank() Then
                oaMsgBox(Me, "You must enter a name and/or company.", "")
            Else
                CopyToModel()
                mModel.Result_DoSave = True
                mModel.Result_DoFind = False
                mModel.Result_DoEdit = False
                Me.Close()
            End If
        Catch ex As Exception
            oaMsgBox(Me, ex.ToString, "")
        End Try

    End Sub

    ''' <summary>
    ''' True only when first name, last name and company are all empty or whitespace; any one of
    ''' them filled in allows a save.
    ''' </summary>
    Public Function IsBlank() As Boolean
        Return String.IsNullOrWhiteSpace(txtFirst.Text) AndAlso
            String.IsNullOrWhiteSpace(txtLast.Text) AndAlso
            String.IsNullOrWhiteSpace(txtCompany.Text)
    End Function

    ''' <summary>
    ''' F2 toggles the auto-text checkbox, which in turn raises its CheckedChanged handler below.
    ''' </summary>
    Private Sub NewContactEditFormEx_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

        ' Errors in the handler are skipped, so a key press never raises an exception out of it.
        On Error Resume Next

        If e.KeyCode = Keys.F2 Then
            chkAutoText.Checked = Not chkAutoText.Checked
        ElseIf e.KeyCode = Keys.Escape Then
            DoCancel()
        End If

    End Sub

    Private Sub chkAutoText_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutoText.CheckedChanged
        On Error Resume Next

        ' A checked box turns auto text off in every field except notes, and it also stops the ZIP
        ' and city lookups below.
        Dim bDisable As Boolean = chkAutoText.Checked

        txtTitle.DisableAutoText = bDisable
        txtFirst.DisableAutoText = bDisable
        txtMiddle.DisableAutoText = bDisable
        txtLast.DisableAutoText = bDisable
        txtPost.DisableAutoText = bDisable
        txtCompany.DisableAutoText = bDisable
        txtPhoneBusiness.DisableAutoText = bDisable
        txtPhoneHome.DisableAutoText = bDisable
        txtPhoneMobile.DisableAutoText = bDisable
        txtPhoneOther.DisableAutoText = bDisable
        txtEmail.DisableAutoText = bDisable
        txtWebsite.DisableAutoText = bDisable
        txtPosition.DisableAutoText = bDisable
        txtDept.DisableAutoText = bDisable
        txtStreet1.DisableAutoText = bDisable
        txtStreet2.DisableAutoText = bDisable
        txtCity.DisableAutoText = bDisable
        txtState.DisableAutoText = bDisable
        txtZip.DisableAutoText = bDisable
        txtCounty.DisableAutoText = bDisable
        txtCountry.DisableAutoText = bDisable

    End Sub

    ''' <summary>
    ''' When the ZIP box loses focus, a five-character ZIP with both city and state empty triggers a
    ''' lookup that fills city, state and county.
    ''' </summary>
    Private Sub txtZip_LostFocus(sender As Object, e As EventArgs) Handles txtZip.LostFocus
        On Error Resume Next

        ' Lookups are skipped while auto text is disabled.
        If chkAutoText.Checked Then Return

        Dim sZip As String = txtZip.Text.Trim
        ' Requiring city and state to be empty keeps the lookup from overwriting values the user
        ' already typed; for example, "12345" with an empty city and state looks them up, while
        ' "1234" does nothing.
        If sZip.Length = 5 AndAlso txtCity.Text.Length = 0 AndAlso txtState.Text.Length = 0 Then

            Dim sCity As String = ""
            Dim sState As String = ""
            Dim sCounty As String = ""
            ' Only a 0 result writes anything back; the values left in the local variables after
            ' the call are what go into the boxes.
            If AutoLookup(sZip, sCity, sState, sCounty) = 0 Then
                ' Each value is upper-cased only when its own box is set to the all-caps format
                ' from SetupFields.
                If txtCity.IsFieldTextFormat_AllCaps Then sCity = sCity.ToUpper
                If txtState.IsFieldTextFormat_AllCaps Then sState = sState.ToUpper
                If txtZip.IsFieldTextFormat_AllCaps Then sZip = sZip.ToUpper
                If txtCounty.IsFieldTextFormat_AllCaps Then sCounty = sCounty.ToUpper
                txtCity.Text = sCity
                txtState.Text = sState
                txtZip.Text = sZip
                txtCounty.Text = sCounty
            End If

        End If

    End Sub

    ''' <summary>
    ''' Handles focus loss on both the city and state boxes, looking up the ZIP and county when the
    ''' city has more than two characters, the state is filled in and the ZIP is empty.
    ''' </summary>
    Private Sub txtCity_LostFocus(sender As Object, e As EventArgs) Handles txtCity.LostFocus, txtState.LostFocus
        On Error Resume Next

        If chkAutoText.Checked Then Return

        Dim sCity As String = txtCity.Text
        Dim sState As String = txtState.Text

        ' An empty ZIP is required, so a typed ZIP is never replaced; a city such as "Ab" is too
        ' short to start a lookup.
        If sCity.Length > 2 AndAlso sState.Length > 0 AndAlso txtZip.Text.Length = 0 Then

            Dim sZip As String = ""
            Dim sCounty As String = ""
            ' The ZIP and county start empty, and the city and state may come back changed, so all
            ' four boxes are rewritten on success.
            If AutoLookup(sZip, sCity, sState, sCounty) = 0 Then
                If txtCity.IsFieldTextFormat_AllCaps Then sCity = sCity.ToUpper
                If txtState.IsFieldTextFormat_AllCaps Then sState = sState.ToUpper
                If txtZip.IsFieldTextFormat_AllCaps Then sZip = sZip.ToUpper
                If txtCounty.IsFieldTextFormat_AllCaps Then sCounty = sCounty.ToUpper
                txtCity.Text = sCity
                txtState.Text = sState
                txtZip.Text = sZip
                txtCounty.Text = sCounty
            End If

        End If

    End Sub

    ''' <summary>
    ''' Opens the parse dialog and, if it reports a parsed contact, overwrites the form's fields
    ''' with its results.
    ''' </summary>
    Private Sub btnParse_Click(sender As Object, e As EventArgs) Handles btnParse.Click
        Using f As New ParseContactForm

            ' Passing in the remembered text and option restores the previous parse input.
            f.SetupForm(msParseText, miParseOption)
            ' Resets the cursor to the default before the modal dialog opens.
            Cursor.Current = Cursors.Default
            f.ShowDialog(Me)

            ' A Nothing contact makes the null-conditional result Nothing, which If treats as
            ' False, so nothing is copied.
            If f.Contact?.IsParsed Then

                With f.Contact

                    ' The parse input is saved only after a successful parse, for the next time
                    ' the dialog opens.
                    msParseText = .ParseText
                    miParseOption = .ParseOption

                    ' Name fields change only when the parse used a name; middle name and post
                    ' name are then cleared, because the parsed contact supplies neither.
                    If .IsNameUsed Then
                        txtTitle.Text = .Title
                        txtFirst.Text = .FirstName
                        txtMiddle.Text = ""
                        txtLast.Text = .LastName
                        txtPost.Text = ""
                    End If

                    txtCompany.Text = .Company

                    txtPhoneMobile.Text = .MobileNumber
                    txtPhoneBusiness.Text = .BusinessNumber
                    txtPhoneHome.Text = .HomeNumber
                    txtPhoneOther.Text = .OtherNumber

                    txtEmail.Text = .Email
                    txtWebsite.Text = .Website

                    ' A parsed contact that is not a home address sets the business radio button.
                    If .IsHomeAddress Then
                        radATypeHome.Checked = True
                    Else
                        radATypeBusiness.Checked = True
                    End If

                    txtPosition.Text = .Position
                    txtDept.Text = .Dept
                    txtStreet1.Text = .StreetA
                    txtStreet2.Text = .StreetB
                    txtCity.Text = .City
                    txtState.Text = .State
                    txtZip.Text = .Zip
                    txtCounty.Text = .County
                    txtCountry.Text = .Country

                    txtNotes.Text = .Notes

                End With

            End If

        End Using
    End Sub

End Class
End Namespace
