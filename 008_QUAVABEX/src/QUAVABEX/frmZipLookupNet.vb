' Looks up zip codes either by city and state or by a zip code, using a ZipCodeApi_Search object
' whose exclusion flags come from the form's checkboxes. Each button handler validates its input,
' stores a new search in the shared mSearch field and runs either the preferred-only or the
' any-status variant. On a zero return it calls myDisplayResults, which reads mSearch and builds
' the text through FormatZip. A nonzero return shows the search's ErrorDescription instead, and
' any exception's text goes into the result box. myDisplayResults relies on mSearch having just
' been set by one of the handlers.
Imports DorvaZa.Zipcode
Namespace QUAVABEX
Public Class frmZipLookupNet
    ''' <summary>
    ''' Holds the latest search; myDisplayResults reads its ZipCodes, so each handler replaces it
    ''' before displaying.
    ''' </summary>
    Dim mSearch As QUAVABEX.ZipCodeApi_Search

    Private Sub btnByCity_Click(sender As Object, e As EventArgs) Handles btnByCity.Click

        Try
            Dim sCity As String = Me.txtCity.Text.Trim
            Dim sState As String = Me.txtState.Text.Trim

            Me.txtResult.Text = ""

            ' Either field may be blank on its own, but not both.
            If String.IsNullOrWhiteSpace(sCity) AndAlso String.IsNullOrWhiteSpace(sState) Then
                Me.txtResult.Text = "You must enter the city or state or both."
                Exit Sub
            End If

            ' A blank state allows a city-only search; otherwise it must be exactly two
            ' characters, so "CA" passes and "Cal" is rejected.
            If sState.Length <> 0 AndAlso sState.Length <> 2 Then
                Me.txtResult.Text = "You must enter the state as the 2 character abbreviation."

                Exit Sub
            End If

            Dim iRet As Integer

            mSearch = New QUAVABEX.ZipCodeApi_Search

            mSearch.ExcludeTypeMilitary = Me.chkExcludeMilitary.Checked
            mSearch.ExcludeTypePOBoxOnly = Me.chkExcludePOBox.Checked

            If Me.chkStatusPreferred.Checked Then
                iRet = mSearch.SearchByCityState_PreferredOnly(sCity, sState)
            Else
                iRet = mSearch.SearchByCityState_Any(sCity, sState)
            End If

            ' Zero means success; any other value leaves the reason in ErrorDescription.
            If iRet = 0 Then
                myDisplayResults(False)
            Else
                Me.txtResult.Text = mSearch.ErrorDescription
            End If

        Catch ex As Exception
            Me.txtResult.Text = ex.ToString
        End Try

    End Sub

    Private Sub btnByZip_Click(sender As Object, e As EventArgs) Handles btnByZip.Click

        Try
            Dim s As String = Me.txtZip.Text.Trim
            Dim iRet As Integer

            Me.txtResult.Text = ""

            ' The length check runs before parsing: "123456" is rejected here, while "12a" passes
            ' here but fails TryParse below.
            If String.IsNullOrWhiteSpace(s) OrElse s.Length > 5 Then
                Me.txtResult.Text = "You must enter at most 5 digits for the zip code."
                Exit Sub
            End If
            ' iRet only receives the parsed number here and is overwritten by the search result.
            ' The trimmed string, not the number, is searched, so a value like "02134" keeps its
            ' leading zero.
            If Not Integer.TryParse(s, iRet) Then
                Me.txtResult.Text = "You must enter only numeric digits for the zip code."
                Exit Sub
            End If

            mSearch = New QUAVABEX.ZipCodeApi_Search

            mSearch.ExcludeTypeMilitary = Me.chkExcludeMilitary.Checked
            mSearch.ExcludeTypePOBoxOnly = Me.chkExcludePOBox.Checked

            If Me.chkStatusPreferred.Checked Then
                iRet = mSearch.SearchByZipCode_PreferredOnly(s)
            Else
                iRet = mSearch.SearchByZipCode_Any(s)
            End If

            If iRet = 0 Then
                myDisplayResults(True)
            Else
                Me.txtResult.Text = mSearch.ErrorDescription
            End If

        Catch ex As Exception
            Me.txtResult.Text = ex.ToString
        End Try

    End Sub

    ''' <summary>
    ''' Status codes outside 0 to 2 display as "Unknown".
    ''' </summary>
    Private Function myZipStatus(iStatus As Integer) As String
        Select Case iStatus
            Case 0
                Return "Preferred"
            Case 1
                Return "Approved"
            Case 2
                Return "Not Approved"
            Case Else
                Return "Unknown"
        End Select
    End Function

    ''' <summary>
    ''' Type codes outside 0 to 3 give an empty string, so the type is simply left off the line.
    ''' </summary>
    Private Function myZipType(iType As Integer) As String
        Select Case iType
            Case 0
                Return "Standard"
            Case 1
                Return "PO Box Only"
            Case 2
                Return "Military"
            Case 3
                Return "Unique"
            Case Else
                Return ""
        End Select
    End Function

    Private Sub myDisplayResults(bSearchedByZip As Boolean)

        Me.txtResult.Text = ""

        ' If mSearch, ZipCodes or Items is Nothing, the comparison yields Nothing, which counts as
        ' False, so "No matches found." is shown.
        If mSearch?.ZipCodes?.Items?.Count > 0 Then

            Dim iCount As Integer = mSearch.ZipCodes.Items.Count
            Dim sRes As String = ""
            For Each itm In mSearch.ZipCodes.Items
                sRes &= FormatZip(itm)
            Next

            If iCount = 1 AndAlso Not bSearchedByZip Then
                'If we searched by city/state, and there's exactly one zip code found, then also check if there are other city/state combinations, with the zip code.
                Dim s As New QUAVABEX.ZipCodeApi_Search

                ' This second search sets no exclusion flags. A failed search or a single result
                ' adds nothing to the output.
                If s.SearchByZipCode_Any(mSearch.ZipCodes.Items(0).Zipcode) = 0 Then
                    If s?.ZipCodes?.Items?.Count > 1 Then
                        sRes &= Environment.NewLine & "Other cities with the same zip code" & Environment.NewLine

                        Dim sCity As String = mSearch.ZipCodes.Items(0).City
                        Dim sState As String = mSearch.ZipCodes.Items(0).State

                        For Each itm In s.ZipCodes.Items
                            ' Skips the entry for the city and state already shown. For example,
                            ' if the zip has three entries including the searched city, the other
                            ' two are listed.
                            If itm.City <> sCity OrElse itm.State <> sState Then
                                sRes &= FormatZip(itm)
                            End If
                        Next
                    End If
                End If
            End If

            ' Trim removes the trailing newline that FormatZip adds after the last entry.
            Me.txtResult.Text = sRes.Trim
        Else
            Me.txtResult.Text = "No matches found."
        End If

    End Sub

    Private Function FormatZip(itm As ZipcodeItem) As String
        ' With no county, the county segment is left out of the line entirely.
        If String.IsNullOrWhiteSpace(itm.County) Then
            Return String.Format("{0}, {1} {2} [{3}] {4}{5}", itm.City, itm.State, itm.Zipcode, myZipStatus(itm.ZipStatus), myZipType(itm.ZipType), Environment.NewLine)
        Else
            Return String.Format("{0}, {1} {2} - {3} County  [{4}] {5}{6}", itm.City, itm.State, itm.Zipcode, itm.County, myZipStatus(itm.ZipStatus), myZipType(itm.ZipType), Environment.NewLine)
        End If
    End Function

    Private Sub frmZipLookup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' A failure to load the icon is ignored so the form still opens.
            Me.Icon = My.Resources.ico101
        Catch
        End Try
    End Sub

End Class
End Namespace
