' Loads the verified-email console list, meaning items with ConsoleItem data, and searches it by
' VerifiedEmailID. The public wrappers pick an access level: 0 for AccessView, 1 for AccessSend
' and -1 for All. GetVerifiedEmailConsole sends the request through the shared ApiHttpClient and,
' on success, reports back through bCanViewAll the CanViewAll flag it receives. The console
' request also carries a DeletedOnly flag that the list request in ApiEVerifiedEmailList does not
' have.
Imports OaApiClient.EVerifiedEmail
Imports DorvaZa.EVerifiedEmail

Namespace QUAVABEX
Public NotInheritable Class ApiEVerifiedEmailConsole
    ''' <summary>
    ''' bDeletedOnly is sent as DeletedOnly. bCanViewAll is an output only: its incoming value is
    ''' ignored and overwritten.
    ''' </summary>
    Public Shared Function GetVerifiedEmailConsoleAccessViewAsList(ByVal bDeletedOnly As Boolean, _
                                                                 ByRef bCanViewAll As Boolean, _
                                                                 Optional ByRef sError As String = Nothing) _
                                                                 As System.Collections.Generic.List(Of DorvaZa.EVerifiedEmail.ConsoleItem)
        Return GetVerifiedEmailConsoleAsList(0, bDeletedOnly, bCanViewAll, sError)
    End Function
    ''' <summary>
    ''' DeletedOnly is always False for the AccessSend level, which is why this wrapper has no
    ''' bDeletedOnly parameter.
    ''' </summary>
    Public Shared Function GetVerifiedEmailConsoleAccessSendAsList(ByRef bCanViewAll As Boolean, _
                                                                    Optional ByRef sError As String = Nothing) _
                                                                    As System.Collections.Generic.List(Of DorvaZa.EVerifiedEmail.ConsoleItem)
        Return GetVerifiedEmailConsoleAsList(1, False, bCanViewAll, sError)
    End Function
    Public Shared Function GetVerifiedEmailConsoleAllAsList(ByVal bDeletedOnly As Boolean, _
                                                            ByRef bCanViewAll As Boolean, _
                                                            Optional ByRef sError As String = Nothing) _
                                                            As System.Collections.Generic.List(Of DorvaZa.EVerifiedEmail.ConsoleItem)
        Return GetVerifiedEmailConsoleAsList(-1, bDeletedOnly, bCanViewAll, sError)
    End Function
    ''' <summary>
    ''' Returns Nothing when the call fails. Otherwise it returns the VerifiedEmails list, which may
    ''' be empty but is never Nothing.
    ''' </summary>
    Private Shared Function GetVerifiedEmailConsoleAsList(ByVal iUserAccess As Integer, _
                                      ByVal bDeletedOnly As Boolean, _
                                      ByRef bCanViewAll As Boolean, _
                                      ByRef sError As String) _
                                      As System.Collections.Generic.List(Of DorvaZa.EVerifiedEmail.ConsoleItem)
        Dim lst As DorvaZa.EVerifiedEmail.GetConsoleResult = GetVerifiedEmailConsole(iUserAccess, bDeletedOnly, bCanViewAll, sError)
        Return If(lst Is Nothing, Nothing, lst.VerifiedEmails)
    End Function
    Private Shared Function GetVerifiedEmailConsole(ByVal iUserAccess As Integer, _
                                      ByVal bDeletedOnly As Boolean, _
                                      ByRef bCanViewAll As Boolean, _
                                      ByRef sError As String) _
                                      As DorvaZa.EVerifiedEmail.GetConsoleResult
        ' Cleared first so every failure path returns with bCanViewAll False. It is set from the
        ' result only after the call succeeds and permission is not denied.
        bCanViewAll = False
        Dim req As New DorvaZa.EVerifiedEmail.GetConsoleRequest
        req.aid = ApiCredentials.gApiAid
        req.sid = ApiCredentials.gApiSid
        req.tzid = TimeZoneInfo.Local.Id
        req.UserID = ApiCredentials.gApiUid
        req.UserAccess = iUserAccess
        req.DeletedOnly = bDeletedOnly
        Dim acc As New GetConsole(ApiHttpClient.gApiHttpClient)
        ' Failures are tested in order: a non-OK DoAction status, using HttpError's message; then
        ' no result object; then PermissionDenied. Each one sets sError and returns Nothing.
        If acc.DoAction(req) <> DorvaZa.Enums.eErr.eOK Then
            sError = "Unable to load the VerifiedEmail list." & Environment.NewLine & _
            Environment.NewLine & _
            acc.HttpError.Message
        Else
            If acc.ResultObject Is Nothing Then
                sError = "Unable to load the VerifiedEmail list." & Environment.NewLine & _
                        Environment.NewLine & _
                        "The result is null."
            Else
                If acc.ResultObject.PermissionDenied Then
                    sError = "Permission denied"
                Else
                    ' This is read only on the success path, so bCanViewAll True always comes with
                    ' a non-Nothing result.
                    bCanViewAll = acc.ResultObject.CanViewAll
                    ' A missing list becomes an empty one, so the AsList caller never receives
                    ' Nothing from a successful call.
                    If acc.ResultObject.VerifiedEmails Is Nothing Then
                        acc.ResultObject.VerifiedEmails = New System.Collections.Generic.List(Of DorvaZa.EVerifiedEmail.ConsoleItem)
                    End If
                    Return acc.ResultObject
                End If
            End If
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns False unless the ID passes AccGuidHelper's check with format "B" and the list is
    ''' non-empty. Matching is ordinal text, ignoring case.
    ''' </summary>
    Public Shared Function IsVerifiedEmailIDFound(ByVal lst As System.Collections.Generic.List(Of DorvaZa.EVerifiedEmail.ConsoleItem), _
                                     ByVal sVerifiedEmailID As String) _
                                     As Boolean
        If AccGuidHelper.IsValidGuidAndNotNullGuid(sVerifiedEmailID, "B") _
        Then
            If lst IsNot Nothing Then
                If lst.Count > 0 Then
                    Return lst.Find(Function(p As DorvaZa.EVerifiedEmail.ConsoleItem) p.VerifiedEmailID.Equals(sVerifiedEmailID, StringComparison.OrdinalIgnoreCase)) IsNot Nothing
                End If
            End If
        End If
        Return False
    End Function
    ''' <summary>
    ''' Returns the first ConsoleItem whose VerifiedEmailID matches. It returns Nothing for an ID
    ''' that fails the check, a Nothing or empty list, or no match.
    ''' </summary>
    Public Shared Function FindByVerifiedEmailID(ByVal lst As System.Collections.Generic.List(Of DorvaZa.EVerifiedEmail.ConsoleItem), _
                                     ByVal sVerifiedEmailID As String) _
                                     As DorvaZa.EVerifiedEmail.ConsoleItem
        If AccGuidHelper.IsValidGuidAndNotNullGuid(sVerifiedEmailID, "B") _
        Then
            If lst IsNot Nothing Then
                If lst.Count > 0 Then
                    Return lst.Find(Function(p As DorvaZa.EVerifiedEmail.ConsoleItem) p.VerifiedEmailID.Equals(sVerifiedEmailID, StringComparison.OrdinalIgnoreCase))
                End If
            End If
        End If
        Return Nothing
    End Function
End Class
End Namespace
