' Loads the email merge document console list from the remote API and offers lookups by document
' ID over a list that was already returned. The public methods pass UserAccess 0, 1 or -1 and a
' DeletedOnly flag to one private pipeline. That pipeline builds the request from the shared
' ApiCredentials fields, sends it through ApiHttpClient.gApiHttpClient, and turns every failure
' into Nothing plus an sError message. The ID lookups only scan the given list and never call the
' API.
Imports DorvaZa

Namespace QUAVABEX
Public NotInheritable Class ApiEEmailMergeDocConsole

    Public Shared Function GetEmailMergeDocConsoleAccessViewAsList(ByVal bDeletedOnly As Boolean, ByRef bCanViewAll As Boolean, Optional ByRef sError As String = Nothing) As List(Of EEmailMergeDoc.ConsoleItem)
        Return GetEmailMergeDocConsoleAsList(0, bDeletedOnly, bCanViewAll, sError)
    End Function

    Public Shared Function GetEmailMergeDocConsoleAccessSendAsList(ByRef bCanViewAll As Boolean, Optional ByRef sError As String = Nothing) As List(Of EEmailMergeDoc.ConsoleItem)
        ' The send variant never asks for deleted documents and passes UserAccess 1.
        Return GetEmailMergeDocConsoleAsList(1, False, bCanViewAll, sError)
    End Function

    Public Shared Function GetEmailMergeDocConsoleAllAsList(ByVal bDeletedOnly As Boolean, ByRef bCanViewAll As Boolean, Optional ByRef sError As String = Nothing) As List(Of EEmailMergeDoc.ConsoleItem)
        Return GetEmailMergeDocConsoleAsList(-1, bDeletedOnly, bCanViewAll, sError)
    End Function

    Private Shared Function GetEmailMergeDocConsoleAsList(ByVal iUserAccess As Integer, ByVal bDeletedOnly As Boolean, ByRef bCanViewAll As Boolean, ByRef sError As String) As List(Of EEmailMergeDoc.ConsoleItem)
        ' oResult is non-null only on success. Its EmailMergeDocs was already replaced with an
        ' empty list if the server sent none.
        Dim oResult As EEmailMergeDoc.GetConsoleResult = GetEmailMergeDocConsole(iUserAccess, bDeletedOnly, bCanViewAll, sError)
        If (oResult Is Nothing) Then
            Return Nothing
        End If

        Return oResult.EmailMergeDocs
    End Function

    Private Shared Function GetEmailMergeDocConsole(ByVal iUserAccess As Integer, ByVal bDeletedOnly As Boolean, ByRef bCanViewAll As Boolean, ByRef sError As String) As EEmailMergeDoc.GetConsoleResult

        ' This defaults to False, so a failed, null or denied response never grants the view-all
        ' flag.
        bCanViewAll = False

        Dim oReq As New EEmailMergeDoc.GetConsoleRequest()
        oReq.aid = ApiCredentials.gApiAid
        oReq.sid = ApiCredentials.gApiSid
        oReq.tzid = TimeZoneInfo.Local.Id
        oReq.UserID = ApiCredentials.gApiUid
        oReq.UserAccess = iUserAccess
        oReq.DeletedOnly = bDeletedOnly

        Dim oAct As New OaApiClient.EEmailMergeDoc.GetConsole(ApiHttpClient.gApiHttpClient)
        ' Failures are checked in order: transport failure, then a null body, then the permission
        ' flag. Only a response that passes all three is returned.
        If (oAct.DoAction(oReq) <> 0) Then
            sError = "Unable to load the EmailMergeDoc list." & Environment.NewLine & Environment.NewLine & oAct.HttpError.Message
        ElseIf (oAct.ResultObject Is Nothing) Then
            sError = "Unable to load the EmailMergeDoc list." & Environment.NewLine & Environment.NewLine & "The result is null."
        ElseIf (oAct.ResultObject.PermissionDenied) Then
            sError = "Permission denied"
        Else
            'success
            bCanViewAll = oAct.ResultObject.CanViewAll
            ' Without this, callers would get Nothing for an empty success and could not tell it
            ' apart from a failure.
            If (oAct.ResultObject.EmailMergeDocs Is Nothing) Then
                oAct.ResultObject.EmailMergeDocs = New List(Of EEmailMergeDoc.ConsoleItem)
            End If
            Return oAct.ResultObject
        End If

        Return Nothing

    End Function

    Public Shared Function IsEmailMergeDocIDFound(ByVal lst As List(Of EEmailMergeDoc.ConsoleItem), ByVal sEmailMergeDocID As String) As Boolean
        ' A malformed ID short-circuits to False, and so does a Nothing or empty list.
        If (Not AccGuidHelper.IsValidGuidAndNotNullGuid(sEmailMergeDocID, "B")) Then Return False
        If (lst Is Nothing OrElse lst.Count <= 0) Then Return False
        Return (lst.Find(Function(p) (p.EmailMergeDocID.Equals(sEmailMergeDocID, StringComparison.OrdinalIgnoreCase))) IsNot Nothing)
    End Function

    Public Shared Function FindByEmailMergeDocID(ByVal lst As List(Of EEmailMergeDoc.ConsoleItem), ByVal sEmailMergeDocID As String) As EEmailMergeDoc.ConsoleItem
        If (Not AccGuidHelper.IsValidGuidAndNotNullGuid(sEmailMergeDocID, "B")) Then Return Nothing
        If (lst Is Nothing OrElse lst.Count <= 0) Then Return Nothing
        ' This returns the first item whose ID equals the argument, ignoring case, or Nothing when
        ' no item matches.
        Return lst.Find(Function(p) (p.EmailMergeDocID.Equals(sEmailMergeDocID, StringComparison.OrdinalIgnoreCase)))
    End Function

End Class
End Namespace
