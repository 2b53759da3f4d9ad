' Loads the website console list for the current user and searches it by WebsiteID. Four public
' wrappers pick an access level for GetWebsiteConsole: 0 for AccessView, 1 for AccessSend, 2 for
' AccessEditFolderContacts and -1 for All. GetWebsiteConsole fills the request from the shared
' ApiCredentials, sends it on the shared ApiHttpClient and returns the CanViewAll flag through
' bCanViewAll. API types are written with full namespaces because the file imports none.
Namespace QUAVABEX
Public NotInheritable Class ApiEWebsiteConsole

    ''' <summary>
    ''' bDeletedOnly is sent to the server as DeletedOnly. bCanViewAll is only written, never read.
    ''' </summary>
    Public Shared Function GetWebsiteConsoleAccessViewAsList(ByVal bDeletedOnly As Boolean, _
                                                             ByRef bCanViewAll As Boolean, _
                                                             Optional ByRef sError As String = Nothing) _
                                                             As System.Collections.Generic.List(Of DorvaZa.EWebsite.ConsoleItem)
        Return GetWebsiteConsoleAsList(0, bDeletedOnly, bCanViewAll, sError)
    End Function
    ''' <summary>
    ''' AccessSend fixes DeletedOnly at False.
    ''' </summary>
    Public Shared Function GetWebsiteConsoleAccessSendAsList(ByRef bCanViewAll As Boolean, _
                                                             Optional ByRef sError As String = Nothing) _
                                                             As System.Collections.Generic.List(Of DorvaZa.EWebsite.ConsoleItem)
        Return GetWebsiteConsoleAsList(1, False, bCanViewAll, sError)
    End Function
    ''' <summary>
    ''' Passes access level 2 with DeletedOnly fixed at False. Like the other wrappers, it returns
    ''' Nothing on failure with the reason in sError.
    ''' </summary>
    Public Shared Function GetWebsiteConsoleAccessEditFolderContactsAsList(ByRef bCanViewAll As Boolean, _
                                                             Optional ByRef sError As String = Nothing) _
                                                             As System.Collections.Generic.List(Of DorvaZa.EWebsite.ConsoleItem)
        Return GetWebsiteConsoleAsList(2, False, bCanViewAll, sError)
    End Function
    Public Shared Function GetWebsiteConsoleAllAsList(ByVal bDeletedOnly As Boolean, _
                                                      ByRef bCanViewAll As Boolean, _
                                                      Optional ByRef sError As String = Nothing) _
                                                      As System.Collections.Generic.List(Of DorvaZa.EWebsite.ConsoleItem)
        Return GetWebsiteConsoleAsList(-1, bDeletedOnly, bCanViewAll, sError)
    End Function
    ''' <summary>
    ''' Nothing means the call failed. A successful call yields the Websites list, never Nothing but
    ''' possibly empty.
    ''' </summary>
    Private Shared Function GetWebsiteConsoleAsList(ByVal iUserAccess As Integer, _
                                      ByVal bDeletedOnly As Boolean, _
                                      ByRef bCanViewAll As Boolean, _
                                      ByRef sError As String) _
                                      As System.Collections.Generic.List(Of DorvaZa.EWebsite.ConsoleItem)
        Dim lst As DorvaZa.EWebsite.GetConsoleResult = GetWebsiteConsole(iUserAccess, bDeletedOnly, bCanViewAll, sError)
        Return If(lst Is Nothing, Nothing, lst.Websites)
    End Function
    Private Shared Function GetWebsiteConsole(ByVal iUserAccess As Integer, _
                                      ByVal bDeletedOnly As Boolean, _
                                      ByRef bCanViewAll As Boolean, _
                                      ByRef sError As String) _
                                      As DorvaZa.EWebsite.GetConsoleResult
        ' Reset before the request so every early failure leaves bCanViewAll False, whatever the
        ' caller passed in.
        bCanViewAll = False
        Dim req As New DorvaZa.EWebsite.GetConsoleRequest
        req.aid = ApiCredentials.gApiAid
        req.sid = ApiCredentials.gApiSid
        req.tzid = TimeZoneInfo.Local.Id
        req.UserID = ApiCredentials.gApiUid
        req.UserAccess = iUserAccess
        req.DeletedOnly = bDeletedOnly
        ' The fully qualified name picks the EWebsite GetConsole action, since no namespace is
        ' imported here.
        Dim acc As New OaApiClient.EWebsite.GetConsole(ApiHttpClient.gApiHttpClient)
        ' Failure cases in order: a non-OK status, reported with HttpError's message; then a
        ' missing result object; then PermissionDenied. All three set sError and return Nothing.
        If acc.DoAction(req) <> DorvaZa.Enums.eErr.eOK Then
            sError = "Unable to load the website list." & Environment.NewLine & _
            Environment.NewLine & _
            acc.HttpError.Message
        Else
            If acc.ResultObject Is Nothing Then
                sError = "Unable to load the website list." & Environment.NewLine & _
                        Environment.NewLine & _
                        "The result is null."
            Else
                If acc.ResultObject.PermissionDenied Then
                    sError = "Permission denied"
                Else
                    ' Copied only once the result is known to be usable, so a True value always
                    ' comes with a returned result.
                    bCanViewAll = acc.ResultObject.CanViewAll
                    ' An empty list is put in place of a missing one, so GetWebsiteConsoleAsList
                    ' never returns Nothing on success.
                    If acc.ResultObject.Websites Is Nothing Then
                        acc.ResultObject.Websites = New System.Collections.Generic.List(Of DorvaZa.EWebsite.ConsoleItem)
                    End If
                    Return acc.ResultObject
                End If
            End If
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' The ID is checked with AccGuidHelper using format "B" before any search. IDs are compared as
    ''' ordinal text, ignoring case, so "{ab...}" matches "{AB...}".
    ''' </summary>
    Public Shared Function IsWebsiteIDFound(ByVal lst As System.Collections.Generic.List(Of DorvaZa.EWebsite.ConsoleItem), _
                                     ByVal sWebsiteID As String) _
                                     As Boolean
        If AccGuidHelper.IsValidGuidAndNotNullGuid(sWebsiteID, "B") _
        Then
            If lst IsNot Nothing Then
                If lst.Count > 0 Then
                    Return lst.Find(Function(p As DorvaZa.EWebsite.ConsoleItem) p.WebsiteID.Equals(sWebsiteID, StringComparison.OrdinalIgnoreCase)) IsNot Nothing
                End If
            End If
        End If
        Return False
    End Function
    ''' <summary>
    ''' Returns the first ConsoleItem with a matching WebsiteID. It returns Nothing for an ID that
    ''' fails the check, a Nothing or empty list, or no match.
    ''' </summary>
    Public Shared Function FindByWebsiteID(ByVal lst As System.Collections.Generic.List(Of DorvaZa.EWebsite.ConsoleItem), _
                                     ByVal sWebsiteID As String) _
                                     As DorvaZa.EWebsite.ConsoleItem
        If AccGuidHelper.IsValidGuidAndNotNullGuid(sWebsiteID, "B") _
        Then
            If lst IsNot Nothing Then
                If lst.Count > 0 Then
                    Return lst.Find(Function(p As DorvaZa.EWebsite.ConsoleItem) p.WebsiteID.Equals(sWebsiteID, StringComparison.OrdinalIgnoreCase))
                End If
            End If
        End If
        Return Nothing
    End Function
End Class
End Namespace
