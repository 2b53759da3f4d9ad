' Holds the list of mail-to command definitions fetched from the remote DesktopMailTo service. The
' list is loaded lazily: Items, GetItemForItemID and GetDefaultItem each call SetDefaults on first
' use. Failures are never thrown to callers. They are written to ErrorDescription and leave an
' empty list, so lookups then return Nothing.
Namespace QUAVABEX
Public Class AccPBMailtoItems
    Inherits AccPBMailtoItemBase

    Public Property ErrorDescription() As String = ""

    Private mItems As List(Of AccPBMailtoItem)

    Public ReadOnly Property Items() As List(Of AccPBMailtoItem)
        Get
            ' Once mItems exists, even as an empty list after a failed load, no reload happens
            ' unless SetDefaults is called again.
            If mItems Is Nothing Then
                SetDefaults()
            End If
            Return mItems
        End Get
    End Property

    Public Function GetItemForItemID(ByVal sItemID As String) As AccPBMailtoItem

        If mItems Is Nothing Then
            SetDefaults()
        End If

        If Not String.IsNullOrWhiteSpace(sItemID) Then
            ' The requested ID is trimmed and lowercased, but the stored ItemID is compared as-is,
            ' case-sensitively. For example, " ABC " matches only a stored "abc".
            sItemID = sItemID.Trim.ToLower
            For Each oItem As AccPBMailtoItem In mItems
                If sItemID.Equals(oItem.ItemID) Then
                    Return oItem
                End If
            Next
        End If

        Return Nothing
    End Function

    Public Function GetDefaultItem() As AccPBMailtoItem
        If mItems Is Nothing Then
            SetDefaults()
        End If

        ' The default is found through the same normalized lookup, so it is Nothing if that ID is
        ' absent from the loaded list.
        Return GetItemForItemID(mcItemIDForWindowsDefault)
    End Function

    Private Function LoadDesktopMailTo() As List(Of DorvaZa.Options.DesktopMailToItem)
        Try
            Dim req As New DorvaZa.Options.DesktopMailToRequest With {
                                .aid = ApiCredentials.gApiAid,
                                .sid = ApiCredentials.gApiSid,
                                .tzid = TimeZoneInfo.Local.Id
                            }
            Dim oApi As New OaApiClient.Options.DesktopMailTo(ApiHttpClient.gApiHttpClient)
            ' A nonzero result means the HTTP call failed. Its message is kept and the function
            ' falls through to return Nothing.
            If oApi.DoAction(req) <> 0 Then
                _ErrorDescription = oApi.HttpError.Message
            Else
                ' When Items is Nothing, `Items?.Count > 0` evaluates to Nothing, which the If
                ' treats as False. Both a missing list and an empty list therefore take the "not
                ' found" branch.
                If oApi.ResultObject.Items?.Count > 0 Then
                    LoadDesktopMailTo = oApi.ResultObject.Items
                    Exit Function
                Else
                    _ErrorDescription = "No Mail To items found."
                End If
            End If

        Catch ex As Exception
            _ErrorDescription = ex.ToString
        End Try

        ' Nothing is the failure signal that SetDefaults turns into -101.
        Return Nothing
    End Function

    Public Function SetDefaults() As Integer

        Dim iReturn As Integer

        Dim lstMailIDs As List(Of DorvaZa.Options.DesktopMailToItem)

        Try
            ' Clearing the error text and creating a fresh list first ensures that old items never
            ' survive a reload.
            _ErrorDescription = ""
            mItems = New List(Of AccPBMailtoItem)

            lstMailIDs = LoadDesktopMailTo()
            If lstMailIDs Is Nothing Then
                ' -101 tells the caller that nothing was loaded. Otherwise the result stays 0.
                iReturn = -101
            Else
                ' Each service item is copied field by field into the local item type.
                For Each mailItem As DorvaZa.Options.DesktopMailToItem In lstMailIDs
                    mItems.Add(
                        New AccPBMailtoItem With {
                            .ItemID = mailItem.ItemID,
                            .Name = mailItem.Name,
                            .Domain = mailItem.Domain,
                            .MailCommand = mailItem.MailCommand,
                            .Separator = mailItem.Separator,
                            .SubcommandTo = mailItem.SubcommandTo,
                            .SubcommandCC = mailItem.SubcommandCC,
                            .SubcommandBCC = mailItem.SubcommandBCC
                        }
                    )
                Next mailItem
            End If

        Catch ex As Exception
            _ErrorDescription = ex.ToString
        End Try

        Return iReturn
    End Function

End Class
End Namespace
