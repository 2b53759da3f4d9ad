' Caches user records from the user-name web API in a keyed collection, indexed by 1-based
' position or by user ID. GetAll empties the cache and refills it with every user the API returns.
' GetFirstLast looks up one ID and, on a miss, fetches just that user through GetUid before
' reading the name. Every entry passes through AddFast, which keys it by its UserID. Fetches
' return 0 on success or a negative code; they reset ErrorDescription first and fill it on
' failure.
Namespace QUAVABEX
Public Class AccNetCacheUsersNet
    Implements IEnumerable

#Region "Constants"
    ''' <summary>
    ''' Requests for this ID are answered with the login name below and never reach the cache or the
    ''' API.
    ''' </summary>
    Private Const accNetSupervisorID As String = "{00000000-0000-0000-0000-000000000000}"
    Private Const accNetSupervisorLoginName As String = "Supervisor"
#End Region


#Region "Properties"
    Private mCol As Collection
    Public Property ErrorDescription As String = ""

    Public Sub New()
        mCol = New Collection
    End Sub

#End Region

    ''' <summary>
    ''' Positions are 1-based; any index outside 1..Count returns Nothing instead of raising.
    ''' </summary>
    Default ReadOnly Property Item(ByVal iKey As Integer) As AccNetCacheUser
        Get
            On Error Resume Next
            If iKey > 0 AndAlso iKey <= mCol.Count Then
                Item = mCol(iKey)
            Else
                Item = Nothing
            End If
        End Get
    End Property

    Default ReadOnly Property Item(ByVal sKey As String) As AccNetCacheUser
        Get
            On Error Resume Next
            ' Lookup is by user ID, since AddFast keys every entry by its UserID; Collection
            ' string keys match regardless of case.
            If mCol.Contains(sKey) Then
                Item = mCol(sKey)
            Else
                Item = Nothing
            End If
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mCol.Count
        End Get
    End Property

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator

        GetEnumerator = mCol.GetEnumerator

    End Function

    Public Sub AddFast(ByRef objNew As AccNetCacheUser)

        With objNew
            ' Key is overwritten with UserID, so any key the caller set is discarded; an ID
            ' already present makes Add raise an error.
            .Key = .UserID
            mCol.Add(objNew, .Key)
        End With

    End Sub

    Public Sub Clear()

        mCol = Nothing
        mCol = New Collection

    End Sub
    Public Function GetAll(Optional bActiveOnly As Boolean = False) As Integer

        On Error GoTo GetAll_Error
        ErrorDescription = ""
        ' The cache is emptied before the call, so a failed request leaves it empty rather than
        ' holding stale users.
        Clear()

        Dim users As List(Of DorvaZa.UserName.UserNameItem) = Nothing

        Dim request = New DorvaZa.UserName.GetAllRequest() With
            {
                .aid = ApiCredentials.gApiAid,
                .sid = ApiCredentials.gApiSid,
                .tzid = TimeZoneInfo.Local.Id,
                .IncludeInactive = Not bActiveOnly
            }


        Dim result As DorvaZa.UserName.GetAllResult = Nothing
        Dim apiClient As New OaApiClient.UserName.GetAll(ApiHttpClient.gApiHttpClient)

        If apiClient.DoAction(request) <> 0 Then
            ErrorDescription = apiClient.HttpError.Message
            GetAll = -101
        Else
            result = apiClient.ResultObject
            If result.PermissionDenied Then
                ErrorDescription = "Permission denied"
                GetAll = -102
            Else
                users = result.Users
            End If
        End If

        ' users stays Nothing on either failure code, so the loop runs only on success; a null
        ' list or a Count of 0 skips it too.
        If users?.Count > 0 Then

            For Each user In users
                AddUserApi(user)
            Next

        End If

GetAll_CleanExit:

        On Error Resume Next
        Exit Function

GetAll_Error:

        ' Unexpected errors, including a duplicate UserID in the API results, end the fill with
        ' -103 and leave the users added so far in place.
        ErrorDescription = ErrorDescription & Me.ToString & ": GetAll : " & Err.Description & " (" & Hex(Err.Number) & ")" & System.Environment.NewLine
        GetAll = -103

        Resume GetAll_CleanExit

    End Function
    Private Sub AddUserApi(u As DorvaZa.UserName.UserNameItem)

        Dim user As New AccNetCacheUser()


        With user

            .UserID = u.UserID
            .First = u.First
            .Last = u.Last
            .IsDisabled = u.IsDisabled
            .IsQuavabexUser = u.IsQUAVABEXUser

        End With

        AddFast(user)

    End Sub
    Private Function GetUid(sUserID As String) As Integer

        On Error GoTo GetUid_Error
        ErrorDescription = ""

        ' IDs that fail the GUID check return -102 without any request being sent.
        If Not AccGuidHelper.IsValidGuid(sUserID, "B") Then
            GetUid = -102
            ErrorDescription = "Invalid UserID"
        Else

            Dim request = New DorvaZa.UserName.GetListRequest() With
                {
                    .aid = ApiCredentials.gApiAid,
                    .sid = ApiCredentials.gApiSid,
                    .tzid = TimeZoneInfo.Local.Id,
                    .UserID = sUserID,
                    .GetUser = True,
                    .GetProxyToUsers = False,
                    .GetProxyOfUsers = False
                }


            Dim result As DorvaZa.UserName.GetListResult = Nothing
            Dim apiClient As New OaApiClient.UserName.GetList(ApiHttpClient.gApiHttpClient)

            If apiClient.DoAction(request) <> 0 Then
                ErrorDescription = apiClient.HttpError.Message
                GetUid = -101
            Else
                result = apiClient.ResultObject
                If result.PermissionDenied Then
                    ErrorDescription = "Permission denied"
                    GetUid = -102
                Else
                    ' The single returned user is cached; a missing user raises an error and is
                    ' reported through the -102 error path.
                    AddUserApi(result.User)
                End If
            End If

        End If

GetUid_CleanExit:

        On Error Resume Next
        Exit Function

GetUid_Error:

        ErrorDescription = ErrorDescription & Me.ToString & ": GetUid : " & Err.Description & " (" & Hex(Err.Number) & ")" & System.Environment.NewLine
        GetUid = -102

        Resume GetUid_CleanExit

    End Function

    ''' <summary>
    ''' Returns "" when the user can't be found or fetched, or when any error occurs, since the
    ''' handler only resumes to the exit that returns sResult.
    ''' </summary>
    Public Function GetFirstLast(ByVal sUserID As String) As String

        On Error GoTo errHandler

        Dim sResult As String
        Dim user As AccNetCacheUser

        sResult = ""

        If sUserID = accNetSupervisorID Then

            sResult = accNetSupervisorLoginName

        ElseIf sUserID <> accNetSupervisorID Then

            Dim bFound As Boolean

            'This is a request for an individual user.  Do we have it?
            bFound = IsKeyValid(sUserID)

            'No - try to add it.
            If Not bFound Then
                ' GetUid's return code is ignored; success is judged by checking the cache again.
                GetUid(sUserID)
                bFound = IsKeyValid(sUserID)
            End If

            'If we now have the user, get the name from it.
            If bFound Then

                user = mCol.Item(sUserID)
                sResult = user.GetFirstLast(False)

            End If

        End If

GetFirstLast_CleanExit:

        On Error Resume Next
        GetFirstLast = sResult
        Exit Function

errHandler:

        Resume GetFirstLast_CleanExit

    End Function
    ''' <summary>
    ''' Returns False when the collection is Nothing or Contains raises, because the function value
    ''' defaults to False.
    ''' </summary>
    Public Function IsKeyValid(ByVal sKey As String) As Boolean

        Try
            If Not mCol Is Nothing Then
                IsKeyValid = mCol.Contains(sKey)
            End If
        Catch
        End Try

    End Function
End Class
End Namespace
