Imports OaApiClient
Imports OaApiClient.Zipcode
Imports DorvaZa
Imports DorvaZa.Zipcode
Namespace QUAVABEX
''' <summary>
''' Dialog for finding zip codes within a distance of a given zip code; Find Zips fills ZipCodes,
''' Search sets Search to True and hides the form, and the caller reads the four properties after it
''' is hidden.
''' </summary>
Public Class frmSearchByZipDistance
    Public Property Search As Boolean
    Public Property SearchZipCode As String
    Public Property SearchDistance As Decimal
    Public Property ZipCodes As DistanceResult

    ''' <summary>
    ''' Resets every output property, so it must run before each reuse: the form is hidden rather
    ''' than closed, and older values would otherwise remain.
    ''' </summary>
    Public Sub SetupForm()
        Try
            Me.Icon = My.Resources.ico101
            Search = False
            SearchZipCode = ""
            SearchDistance = 0D
            ZipCodes = Nothing
        Catch ex As Exception
            ' Just end the setup subroutine
        End Try
    End Sub

    Private Sub btnFindZips_Click(sender As Object, e As EventArgs) Handles btnFindZips.Click
        Const FailedTitle = "Find Zip Codes Failed"
        Dim strError As String = ""
        Try
            txtZips.Text = ""
            ' Cleared first so a failed or empty lookup never leaves older results for
            ' cmdSearch_Click to act on.
            ZipCodes = Nothing
            Dim strZip As String = txtZipCode.Text.Trim
            Dim strDistance As String = txtDistance.Text.Trim
            Dim wZip As Integer = 0
            Dim wDistance As Decimal = 0D

            ' validate the zip
            If strZip.Length <> 5 Then
                strError = "Please enter a 5 digit Zip Code."
            ElseIf strDistance.Length = 0 Then
                strError = "Please enter a distance."
            ElseIf Integer.TryParse(strZip, wZip) = False _
                    OrElse strZip.StartsWith("-") Then
                strError = "The Zip Code may only contain digits 0 to 9."
            ElseIf Decimal.TryParse(strDistance, wDistance) = False _
                    OrElse strDistance.StartsWith("-") Then
                strError = "The Distance may contain only digits 0 to 9 and optionally a decimal point (for fractions of a mile)."
            ElseIf wDistance < 0.1D OrElse wDistance > 100 Then
                strError = "The Distance must be from 0.1 to 100."
            End If

            ' If everything is OK, query the Zip Distance database
            If Len(strError) = 0 Then
                ' Stored before the service call, so these keep the last attempted values even
                ' when the lookup fails or finds nothing.
                SearchZipCode = strZip
                SearchDistance = wDistance
                ' The request carries the global gApiAid and gApiSid values and the local time
                ' zone id along with the zip code and distance.
                Dim apiRequest As New DorvaZa.Zipcode.DistanceRequest With {
                    .aid = gApiAid,
                    .sid = gApiSid,
                    .tzid = TimeZoneInfo.Local.Id,
                    .Zipcode = strZip,
                    .Distance = wDistance
                }
                Dim apiClient As New OaApiClient.Zipcode.Distance(gApiHttpClient)
                Dim apiError = apiClient.DoAction(apiRequest)
                ' A nonzero DoAction result is treated as failure, and the message is taken from
                ' HttpError.
                If apiError <> 0 Then
                    strError = apiClient.HttpError.Message
                ElseIf apiClient.ResultObject?.Items?.Count > 0 Then
                    ZipCodes = apiClient.ResultObject
                    ' The first line holds the count and each following line holds one zip code;
                    ' three results give "Found: 3" plus three zip lines.
                    Dim strZips As String = "Found: " & ZipCodes.Items.Count.ToString
                    For Each zipitem As ZipcodeItem In ZipCodes.Items
                        strZips &= Environment.NewLine & zipitem.Zipcode
                    Next
                    txtZips.Text = strZips
                Else
                    txtZips.Text = "None Found"
                End If
            End If

        Catch ex As Exception
            ' The full exception text, including the stack trace, goes into the message box.
            strError = ex.ToString
        End Try
        If Not String.IsNullOrWhiteSpace(strError) Then
            oaMsgBox(Me, strError, FailedTitle)
        End If
    End Sub

    Private Sub cmdSearch_Click(sender As Object, e As EventArgs) Handles cmdSearch.Click
        Const FailedTitle = "Zip Code Search Error"
        Dim strError As String = ""
        Try
            ' Reset first, so any error below leaves Search False.
            Search = False
            ' Same null handling: with no lookup yet, ZipCodes is Nothing and this shows the
            ' error.
            If ZipCodes?.Items?.Count > 0 Then
                Search = True
            Else
                strError = "You haven't found any Zip Codes yet."
            End If

        Catch ex As Exception
            strError = ex.ToString
        End Try
        If Not String.IsNullOrWhiteSpace(strError) Then
            oaMsgBox(Me, strError, FailedTitle)
        Else
            Search = True
            ' Hide rather than Close, so the caller can still read Search and ZipCodes.
            Me.Hide()
        End If
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        On Error Resume Next
        ' ZipCodes keeps any lookup results, but Search False tells the caller not to use them.
        Search = False
        Me.Hide()
    End Sub

End Class
End Namespace
