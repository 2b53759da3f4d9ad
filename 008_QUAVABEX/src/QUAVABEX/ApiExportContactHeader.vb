' Fetches the column header from the API and formats it the same way as a data record, so the
' header columns match the rows. The code follows ApiExportContactData, but it needs only
' Settings, calls GetHeader instead of DoExport and sends no EntryID. ErrorDescription is assigned
' on every call.
Imports OaApiClient
Imports System.Text

Namespace QUAVABEX
Public Class ApiExportContactHeader
    Inherits ApiExportContactBase

    Public Function CreateHeader() As Integer
        Dim iReturn As Integer
        Dim sError As String = ""

        Try
            OutputList = Nothing
            OutputData = ""

            '
            ' Copy the options from the settings
            '
            Dim foOptions As DorvaZa.ContactExport.ContactExportOptions = Nothing
            ' No EntryID check is needed here, because the header depends only on the options
            ' built from the settings.
            If (Settings Is Nothing) Then
                iReturn = -135
                sError = "Export Header: No export settings provided."
            Else
                foOptions = CopyOptions()
            End If


            Dim foList As List(Of String) = Nothing
            If (iReturn = 0) Then
                '
                ' Call the API
                '
                Dim oRequest As New DorvaZa.ContactExport.GetHeaderRequest() With {
                    .aid = ApiCredentials.gApiAid,
                    .sid = ApiCredentials.gApiSid,
                    .tzid = TimeZoneInfo.Local.Id,
                    .Options = foOptions
                    }

                Dim oAction As New ContactExport.GetHeader(ApiHttpClient.gApiHttpClient)

                ' Same error mapping as the data helper: -101 when the HTTP call fails and -102
                ' when permission is denied. A missing Values list is treated as an empty header.
                Dim rc As Integer = oAction.DoAction(oRequest)
                If (rc <> 0) Then
                    iReturn = -101
                    sError = oAction.HttpError.Message
                Else
                    With oAction.ResultObject
                        If (.PermissionDenied) Then
                            iReturn = -102
                            sError = "Permission denied"
                        Else
                            foList = .Values

                            If (foList Is Nothing) Then
                                foList = New List(Of String)
                            End If
                        End If
                    End With
                End If
            End If


            '
            ' Create the output
            '
            If (iReturn = 0) Then
                Dim sbData As New StringBuilder("")
                ' The header uses the same separators and terminators as the records. In AccText
                ' it also ends with char 3. Whether it is written at all is left to the caller.
                Select Case (Settings.FileFormat)

                    Case DorvaZa.Options.ContactExportSettings.FileFormat_Enum.AccText
                        For Each sValue In foList
                            sbData.Append(QuoteAccText(sValue))
                        Next
                        If (sbData.Length > 0) Then
                            sbData.Append(Convert.ToChar(3))
                        End If


                    Case DorvaZa.Options.ContactExportSettings.FileFormat_Enum.CSV
                        Dim iCounter As Integer = 0
                        For Each sValue In foList
                            iCounter += 1
                            sbData.Append(QuoteCSV(sValue, (iCounter = foList.Count)))
                        Next
                        If (sbData.Length > 0) Then
                            sbData.Append(Environment.NewLine)
                        End If


                    ' Any format other than AccText and CSV is written tab-separated.
                    Case Else
                        Dim iCounter As Integer = 0
                        For Each sValue In foList
                            iCounter += 1
                            sbData.Append(QuoteTab(sValue, (iCounter = foList.Count)))
                        Next
                        If (sbData.Length > 0) Then
                            sbData.Append(Environment.NewLine)
                        End If

                End Select

                ' When the header is empty, OutputList stays Nothing. ApiExportAddressList then
                ' sets its OutputHeader to Nothing even though the call succeeded.
                If (sbData.Length > 0) Then
                    OutputList = foList
                    OutputData = sbData.ToString()
                End If
            End If

        Catch ex As Exception
            iReturn = -199
            sError = ex.ToString()
        Finally
            ErrorDescription = sError
        End Try
        Return iReturn
    End Function

End Class
End Namespace
