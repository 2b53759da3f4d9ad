' Lets the user paste text and send it, with the API credentials, the local time-zone id and a
' chosen parse option, to a remote contact-parsing call. On success the parsed result is stored in
' the public Contact field and the form closes; on failure it stays open and shows the HTTP error
' message. SetupForm resets Contact and preloads the text and option.
Namespace QUAVABEX
Public Class ParseContactForm
    ''' <summary>
    ''' Stays Nothing unless a parse call succeeds and returns a non-null result.
    ''' </summary>
    Public Contact As DorvaZa.Contact.ParseContactResult

    Public Sub SetupForm(Optional sParseText As String = "", Optional iParseOption As Integer = 0)
        Contact = Nothing
        Me.Icon = My.Resources.ico101
        Me.txtParse.Text = sParseText
        ' Options outside 0 to 4 fall back to index 0.
        If iParseOption < 0 OrElse iParseOption > 4 Then iParseOption = 0  ' default
        Me.cboParseOption.SelectedIndex = iParseOption
    End Sub

    Private Sub btnParse_Click(sender As Object, e As EventArgs) Handles btnParse.Click
        Dim iRet As Integer
        Dim sErr = ""

        Contact = Nothing
        If Not String.IsNullOrWhiteSpace(txtParse.Text) Then
            Dim Request As New DorvaZa.Contact.ParseContactRequest
            Request.aid = ApiCredentials.gApiAid
            Request.sid = ApiCredentials.gApiSid
            Request.tzid = TimeZoneInfo.Local.Id
            Request.ParseText = txtParse.Text
            Request.ParseOption = cboParseOption.SelectedIndex

            Dim RequestAction As New OaApiClient.Contact.ParseContact(ApiHttpClient.gApiHttpClient)
            ' Only on failure is iRet set, to -100. Otherwise it keeps its default of 0, and that
            ' is what gets compared with ApiError.None below.
            Select Case RequestAction.DoAction(Request)
                Case ApiError.None
                    Dim result = RequestAction.ResultObject
                    If result IsNot Nothing Then
                        Contact = result
                    End If
                Case Else
                    sErr = "Unable to parse the Contact." & Environment.NewLine & Environment.NewLine & RequestAction.HttpError.Message
                    iRet = -100
            End Select
        End If

        ' Blank text skips the call, so this branch is taken with Contact still Nothing.
        If iRet = ApiError.None Then
            Me.Close()
        Else
            oaMsgBox(Me, sErr, "")
        End If
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        ' Confirmation is asked only when there is text to lose, and focus returns to the text box
        ' either way.
        If Not String.IsNullOrWhiteSpace(txtParse.Text) Then
            If oaMsgBoxYesNo(Me, "Clear the entered text?", "New Contact", False, True) Then
                txtParse.Text = ""
            End If
        Else
            txtParse.Text = ""
        End If
        Me.ActiveControl = txtParse
    End Sub
End Class
End Namespace
