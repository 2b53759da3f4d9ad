' A contact picker dialog that searches a phone book service by first name, last name and company,
' and returns the chosen contact's entry ID. SetupForm is called first to clear the output
' properties and prefill the search fields. The search button runs mySearch, which sends a
' SimpleRequest through the shared HTTP client and fills the list with the matches. The OK button
' runs myOK, which checks the selection, sets SelectedEntryID and SelectedName, and closes the
' form only when it returns 0. Failures give negative codes and show a message through
' MAIN1.oaMsgBox.
Imports OaApiClient
Imports DorvaZa
Imports DorvaZa.PBSearch

Namespace QUAVABEX
Public Class frmFindContactNet


    Public Property ErrorDescription As String          'when an exception or error occurs, a message that explains why may be here
    Public Property SelectedEntryID As String           'when the form is successful, this is the entry ID of the selected contact
    Public Property SelectedName As String              'if you want the name (for info or logging, etc.)


    ''' <summary>
    ''' Blank or whitespace defaults leave the text boxes as they are, and non-blank ones are stored
    ''' trimmed. Returns 0, or -101 with ErrorDescription set if an exception occurs.
    ''' </summary>
    Public Function SetupForm(Optional sDefaultFirstName As String = "", Optional sDefaultLastName As String = "", Optional sDefaultCompany As String = "", Optional bOnMyPB As Boolean = False) As Integer

        Dim lReturn As Integer
        Dim sDetail As String = ""
        Try
            ErrorDescription = ""
            SelectedEntryID = ""
            SelectedName = ""

            Me.Icon = My.Resources.ico101


            If Not String.IsNullOrWhiteSpace(sDefaultFirstName) Then Me.txtFirst.Text = sDefaultFirstName.Trim
            If Not String.IsNullOrWhiteSpace(sDefaultLastName) Then Me.txtLast.Text = sDefaultLastName.Trim
            If Not String.IsNullOrWhiteSpace(sDefaultCompany) Then Me.txtCompany.Text = sDefaultCompany.Trim
            Me.chkMyPB.Checked = bOnMyPB

        Catch ex As Exception
            lReturn = -101
            sDetail = ex.ToString
        Finally
            ' lReturn is only nonzero after the Catch, so ErrorDescription stays "" on success.
            If lReturn <> 0 Then ErrorDescription = "Unable to setup form: " & sDetail
        End Try

        Return lReturn

    End Function


    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' On any nonzero result the message has already been shown and the form stays open so the
        ' user can retry.
        If myOK() = 0 Then Me.Close()
    End Sub
    ''' <summary>
    ''' Returns 0 only when a list item is selected and its key passes the GUID check. An empty list
    ''' or a missing or invalid selection gives -102, and an exception gives -101.
    ''' </summary>
    Private Function myOK() As Integer

        Dim lReturn As Integer
        Dim sDetail As String = ""

        Try
            SelectedEntryID = ""
            If Not lstSearchResult.Items.Count > 0 Then
                lReturn = -102
                sDetail = "The search result is empty. Please search for a contact."
            Else
                If Me.lstSearchResult.SelectedItem IsNot Nothing Then
                    Dim oSelected As AccListBoxItem = CType(Me.lstSearchResult.SelectedItem, AccListBoxItem)
                    ' A selected item whose key fails this check leaves SelectedEntryID as "", so
                    ' the code falls through to the "must select" message.
                    If AccGuidHelper.IsValidGuidAndNotNullGuid(oSelected.ItemKey, "B") Then
                        SelectedEntryID = oSelected.ItemKey
                        SelectedName = oSelected.ItemString
                    End If
                End If
                If String.IsNullOrWhiteSpace(SelectedEntryID) Then
                    lReturn = -102
                    sDetail = "You must select a contact from the list."
                End If
            End If


        Catch ex As Exception
            lReturn = -101
            sDetail = "Unable to accept the selected contact:" & Environment.NewLine & ex.ToString
        Finally
            If sDetail.Length > 0 Then
                MAIN1.oaMsgBox(Me, sDetail, "")
            End If
        End Try

        Return lReturn

    End Function

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click

        mySearch()

    End Sub
    ''' <summary>
    ''' Returns 0 on success, -1 when no criteria are entered, -101 on an API failure or exception,
    ''' and -102 when nothing matches. The list is only replaced on success, so a failed search
    ''' keeps the previous results.
    ''' </summary>
    Private Function mySearch() As Integer

        Dim lReturn As Integer
        Dim sDetail As String = ""

        Try

            Dim sFirst As String = Me.txtFirst.Text.Trim
            Dim sLast As String = Me.txtLast.Text.Trim
            Dim sCompany As String = Me.txtCompany.Text.Trim

            ' With all three fields blank, the API call is skipped entirely.
            If sFirst.Length = 0 AndAlso sLast.Length = 0 AndAlso sCompany.Length = 0 Then
                sDetail = "You must enter a value to search on."
                lReturn = -1
            End If

            Dim oSearchResult As List(Of ContactItem) = Nothing

            If lReturn = 0 Then

                '2 call api and wait for results
                Dim oSearchRequest As New SimpleRequest
                ' The credentials come from shared globals, and the time zone is the local
                ' machine's.
                oSearchRequest.aid = ApiCredentials.gApiAid
                oSearchRequest.sid = ApiCredentials.gApiSid
                oSearchRequest.tzid = TimeZoneInfo.Local.Id

                oSearchRequest.FirstName = sFirst
                oSearchRequest.LastName = sLast
                oSearchRequest.Company = sCompany
                oSearchRequest.MaxCount = 200

                oSearchRequest.MyPhoneBook = Me.chkMyPB.Checked


                Dim oClient As New OaApiClient.PBSearch.Simple(ApiHttpClient.gApiHttpClient)
                ' A nonzero DoAction result is reported using the client's HttpError message.
                If oClient.DoAction(oSearchRequest) <> 0 Then
                    sDetail = "Unable to do the search." & Environment.NewLine & Environment.NewLine & oClient.HttpError.Message
                    lReturn = -101
                Else
                    Dim oResult As SimpleResult = oClient.ResultObject

                    ' A null result and a null or empty Contacts list are both treated as "no
                    ' match".
                    If oResult IsNot Nothing Then oSearchResult = oResult.Contacts
                    If oSearchResult Is Nothing OrElse oSearchResult.Count = 0 Then
                        sDetail = "No Matching Contacts Found"
                        lReturn = -102
                    End If

                End If
            End If

            If lReturn = 0 Then
                With Me.lstSearchResult
                    .Items.Clear()
                    For Each oItm As ContactItem In oSearchResult
                        .Items.Add(New AccListBoxItem(myFormatName(oItm.FirstName, oItm.LastName, oItm.Company), oItm.EntryID))
                    Next
                    ' Selecting the first row lets OK succeed straight away without a click.
                    If .Items.Count > 0 Then .SelectedIndex = 0
                End With
            End If


        Catch ex As Exception
            lReturn = -101
            sDetail = "Unable to search" & Environment.NewLine & Environment.NewLine & ex.ToString
        Finally
            Cursor.Current = Cursors.Default

            ' After an error, focus returns to the first name box for a new search; otherwise it
            ' moves to the results list.
            If sDetail.Length > 0 Then
                MAIN1.oaMsgBox(Me, sDetail, "")
                Me.txtFirst.Focus()
            Else
                Me.lstSearchResult.Focus()
            End If


        End Try

        Return lReturn

    End Function
    ''' <summary>
    ''' Builds the list text. For example, ("Ann", "Lee", "Acme") gives "Ann Lee - Acme", ("", "",
    ''' "Acme") gives "Acme", and all three blank gives "no name".
    ''' </summary>
    Private Function myFormatName(sFirst As String, sLast As String, sCompany As String) As String
        On Error Resume Next
        Dim s As String = (sFirst & " " & sLast).Trim
        If s.Length = 0 Then
            s = sCompany.Trim
            If s.Length = 0 Then s = "no name"
        Else
            If Not String.IsNullOrWhiteSpace(sCompany) Then s = s & " - " & sCompany
        End If
        Return s
    End Function
End Class
End Namespace
