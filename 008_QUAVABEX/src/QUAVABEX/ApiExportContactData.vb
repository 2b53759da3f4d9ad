' Fetches one contact's exported field values from the API and formats them as a single output
' record. The method checks Settings and EntryID, builds the request with the shared credentials
' and the local time zone ID, and calls the DoExport action. It then formats the values with the
' base-class field formatters. The caller sets Settings, ExportCustomFields and EntryID before
' each call. ErrorDescription is assigned on every call and is empty on success.
Imports OaApiClient
Imports System.Text

Namespace QUAVABEX
Public Class ApiExportContactData
    Inherits ApiExportContactBase

    Dim _EntryID As String
    Public Property EntryID() As String
        Get
            Return _EntryID
        End Get
        Set(ByVal value As String)
            _EntryID = value
        End Set
    End Property

    Public Function DoExport() As Integer
        Dim iReturn As Integer
        Dim sError As String = ""

        Try
            ' Cleared first, so a failed call leaves empty output rather than the previous
            ' contact's record.
            OutputList = Nothing
            OutputData = ""

            '
            ' Copy the options from the settings
            '
            Dim foOptions As DorvaZa.ContactExport.ContactExportOptions = Nothing
            If (Settings Is Nothing) Then
                iReturn = -135
                sError = "Export Contact: No export settings provided."
            ElseIf (Not AccGuidHelper.IsValidGuidAndNotNullGuid(EntryID, "B")) Then
                iReturn = -136
                sError = "Export Contact: Invalid EntryID."
            Else
                foOptions = CopyOptions()
            End If


            Dim foList As List(Of String) = Nothing
            If (iReturn = 0) Then
                '
                ' Call the API
                '
                Dim oRequest As New DorvaZa.ContactExport.DoExportRequest() With {
                    .aid = ApiCredentials.gApiAid,
                    .sid = ApiCredentials.gApiSid,
                    .tzid = TimeZoneInfo.Local.Id,
                    .EntryID = EntryID,
                    .Options = foOptions
                    }

                Dim oAction As New ContactExport.DoExport(ApiHttpClient.gApiHttpClient)

                ' A non-zero return code means the HTTP call failed (-101). A permission refusal
                ' gives -102. A missing Values list is treated as empty.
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
                ' For the values ["Ann","","Lee"], AccText gives Ann, char 2, char 2, Lee, char 2,
                ' then char 3 as the record end. CSV gives "Ann","","Lee" followed by a newline.
                ' Any other format gives the values separated by tabs and ends with a newline.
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

                ' An empty value list produces no output. Even on success, OutputData stays "" and
                ' OutputList stays Nothing, so the caller writes nothing for that contact.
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
