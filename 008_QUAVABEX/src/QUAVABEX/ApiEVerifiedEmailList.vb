' Loads the verified-email list for the current user, searches it by ID and formats an entry as
' display text. The AccessView, AccessSend and All wrappers pass access level 0, 1 or -1 to
' GetVerifiedEmailList. GetVerifiedEmailList sends the request using the shared ApiCredentials and
' ApiHttpClient and returns the result only when the call succeeds and permission is not denied.
' The two FormatFull overloads build the same "name <address>" text from an item or from loose
' values.
Imports OaApiClient.EVerifiedEmail
Imports DorvaZa.EVerifiedEmail

Namespace QUAVABEX
Public NotInheritable Class ApiEVerifiedEmailList
    ''' <summary>
    ''' Nothing signals failure and sError then holds the message. A successful call leaves sError
    ''' unchanged, so check the return value.
    ''' </summary>
    Public Shared Function GetVerifiedEmailListAccessViewAsList(Optional ByRef sError As String = Nothing) As System.Collections.Generic.List(Of DorvaZa.EVerifiedEmail.ListItem)
        Return GetVerifiedEmailListAsList(0, sError)
    End Function
    Public Shared Function GetVerifiedEmailListAccessSendAsList(Optional ByRef sError As String = Nothing) As System.Collections.Generic.List(Of DorvaZa.EVerifiedEmail.ListItem)
        Return GetVerifiedEmailListAsList(1, sError)
    End Function
    Public Shared Function GetVerifiedEmailListAllAsList(Optional ByRef sError As String = Nothing) As System.Collections.Generic.List(Of DorvaZa.EVerifiedEmail.ListItem)
        Return GetVerifiedEmailListAsList(-1, sError)
    End Function
    Public Shared Function GetVerifiedEmailListAccessView(Optional ByRef sError As String = Nothing) As DorvaZa.EVerifiedEmail.GetListResult
        Return GetVerifiedEmailList(0, sError)
    End Function
    Public Shared Function GetVerifiedEmailListAccessSend(Optional ByRef sError As String = Nothing) As DorvaZa.EVerifiedEmail.GetListResult
        Return GetVerifiedEmailList(1, sError)
    End Function
    Public Shared Function GetVerifiedEmailListAll(Optional ByRef sError As String = Nothing) As DorvaZa.EVerifiedEmail.GetListResult
        Return GetVerifiedEmailList(-1, sError)
    End Function
    ''' <summary>
    ''' Passes Nothing through on failure. On success it returns VerifiedEmails, which
    ''' GetVerifiedEmailList guarantees is not Nothing.
    ''' </summary>
    Private Shared Function GetVerifiedEmailListAsList(ByVal iUserAccess As Integer, _
                                      ByRef sError As String) _
                                      As System.Collections.Generic.List(Of DorvaZa.EVerifiedEmail.ListItem)
        Dim lst As DorvaZa.EVerifiedEmail.GetListResult = GetVerifiedEmailList(iUserAccess, sError)
        Return If(lst Is Nothing, Nothing, lst.VerifiedEmails)
    End Function
    ''' <summary>
    ''' Each call stamps the request with the current shared credentials and the local time zone id,
    ''' then runs a new GetList action.
    ''' </summary>
    Private Shared Function GetVerifiedEmailList(ByVal iUserAccess As Integer, _
                                      ByRef sError As String) _
                                      As DorvaZa.EVerifiedEmail.GetListResult
        Dim req As New DorvaZa.EVerifiedEmail.GetListRequest
        req.aid = ApiCredentials.gApiAid
        req.sid = ApiCredentials.gApiSid
        req.tzid = TimeZoneInfo.Local.Id
        req.UserID = ApiCredentials.gApiUid
        req.UserAccess = iUserAccess
        Dim acc As New GetList(ApiHttpClient.gApiHttpClient)
        ' The status from DoAction is checked before ResultObject is touched. A result that is
        ' present but flagged PermissionDenied is still treated as a failure.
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
                    ' An empty list replaces a missing one, so callers can tell success with no
                    ' entries, an empty list, from failure, Nothing.
                    If acc.ResultObject.VerifiedEmails Is Nothing Then
                        acc.ResultObject.VerifiedEmails = New System.Collections.Generic.List(Of DorvaZa.EVerifiedEmail.ListItem)
                    End If
                    Return acc.ResultObject
                End If
            End If
        End If
        Return Nothing
    End Function


    ''' <summary>
    ''' True only for an ID that passes AccGuidHelper's check with format "B" and matches an item's
    ''' VerifiedEmailID as ordinal text, ignoring case. A Nothing or empty list gives False.
    ''' </summary>
    Public Shared Function IsVerifiedEmailIDFound(ByVal lst As System.Collections.Generic.List(Of DorvaZa.EVerifiedEmail.ListItem), _
                                     ByVal sVerifiedEmailID As String) _
                                     As Boolean
        If AccGuidHelper.IsValidGuidAndNotNullGuid(sVerifiedEmailID, "B") _
        Then
            If lst IsNot Nothing Then
                If lst.Count > 0 Then
                    Return lst.Find(Function(p As DorvaZa.EVerifiedEmail.ListItem) p.VerifiedEmailID.Equals(sVerifiedEmailID, StringComparison.OrdinalIgnoreCase)) IsNot Nothing
                End If
            End If
        End If
        Return False
    End Function
    ''' <summary>
    ''' Same rules as IsVerifiedEmailIDFound, but it returns the first matching item instead of a
    ''' flag, or Nothing.
    ''' </summary>
    Public Shared Function FindByVerifiedEmailID(ByVal lst As System.Collections.Generic.List(Of DorvaZa.EVerifiedEmail.ListItem), _
                                     ByVal sVerifiedEmailID As String) _
                                     As DorvaZa.EVerifiedEmail.ListItem
        If AccGuidHelper.IsValidGuidAndNotNullGuid(sVerifiedEmailID, "B") _
        Then
            If lst IsNot Nothing Then
                If lst.Count > 0 Then
                    Return lst.Find(Function(p As DorvaZa.EVerifiedEmail.ListItem) p.VerifiedEmailID.Equals(sVerifiedEmailID, StringComparison.OrdinalIgnoreCase))
                End If
            End If
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' itm is used without a check, so it must not be Nothing. For example, EmailName "N",
    ''' EmailAddress "A" and IsVerified True with bIncludeVerified True give "N &lt;A&gt;
    ''' (verified)". If either flag is False the result is "N &lt;A&gt;".
    ''' </summary>
    Public Shared Function FormatFull(ByVal itm As DorvaZa.EVerifiedEmail.ListItem, _
                                      ByVal bIncludeVerified As Boolean) _
                                      As String
        Dim s As String = itm.EmailName & " <" & itm.EmailAddress & ">"
        If bIncludeVerified _
        AndAlso itm.IsVerified _
        Then
            s &= " (verified)"
        End If
        Return s
    End Function

    ''' <summary>
    ''' Produces the same text as the overload above from separate values. A Nothing name or address
    ''' joins as an empty string, so Nothing, Nothing, False, False gives " &lt;&gt;".
    ''' </summary>
    Public Shared Function FormatFull(ByVal EmailName As String, _
                                        ByVal EmailAddress As String, _
                                        ByVal IsVerified As Boolean, _
                                        ByVal bIncludeVerified As Boolean) _
                                        As String
        Dim s As String = EmailName & " <" & EmailAddress & ">"
        If bIncludeVerified Then
            If IsVerified Then
                s &= " (verified)"
            End If
        End If
        Return s
    End Function

End Class
End Namespace
