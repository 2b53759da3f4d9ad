' Keeps an in-memory cache of user names fetched from a web API, keyed by user id, and formats
' display names from it. AccNetCacheUsersNet stores AccNetCacheUser entries in a VB Collection.
' GetAll reloads the whole list, while GetFirstLast fills a miss one user at a time through GetUid
' before reading the cached entry. Both API calls build a request from the shared credential
' globals and the local time zone id, report failures through ErrorDescription, and return 0 on
' success or a negative code. AddFast copies each entry's UserID into Key, which becomes the
' Collection key.
Imports OaApiClient
Imports DorvaZa

Namespace QUAVABEX
Public Class AccNetCacheUser
    Private msFirst As String
    Private msLast As String
    Public Property Key As String
    Public Property UserID As String
    Public Property First As String
        Get
            ' For the no-owner id, the stored names are ignored: First reads empty and Last reads
            ' "No Owner", so GetFirstLast shows "No Owner".
            If UserID = "{00000000-0000-0000-0000-000000000100}" Then
                Return ""
            End If
            Return msFirst
        End Get
        Set(value As String)
            msFirst = value
        End Set
    End Property
    Public Property Last As String
        Get
            If UserID = "{00000000-0000-0000-0000-000000000100}" Then
                Return "No Owner"
            End If
            Return msLast
        End Get
        Set(value As String)
            msLast = value
        End Set
    End Property
    Public Property IsDisabled As Boolean
    Public Property IsQuavabexUser As Boolean
    ''' <summary>
    ''' Trim drops the joining space when one part is empty. With the flag set, a disabled user
    ''' reads as "First Last [inactive]".
    ''' </summary>
    Public Function GetFirstLast(Optional bShowInactiveStatus As Boolean = False) As String
        On Error Resume Next
        Dim s As String = Trim(First & " " & Last)
        If bShowInactiveStatus Then
            If IsDisabled Then
                s = s & " [inactive]"
            End If
        End If
        Return s
    End Function
    ''' <summary>
    ''' Resets UserID and the stored names; Key and the two flags keep their current values.
    ''' </summary>
    Public Sub ClearData()
        On Error Resume Next
        UserID = ""
        msFirst = ""
        msLast = ""
    End Sub
    Public Sub New()
        ClearData()
    End Sub
End Class

Public Class AccNetCacheUsersNet
    Implements IEnumerable

    Const accNetSupervisorID As String = "{00000000-0000-0000-0000-000000000000}"
    Const accNetSupervisorLoginName As String = "Supervisor"

    Private mCol As Collection
    Public Property ErrorDescription As String

    Public Sub New()
        ErrorDescription = ""
        mCol = New Collection
    End Sub

    ''' <summary>
    ''' Collection indexes are 1-based, so valid keys run from 1 to Count; any other index returns
    ''' Nothing.
    ''' </summary>
    Default Public ReadOnly Property Item(iKey As Integer) As AccNetCacheUser
        Get
            On Error Resume Next
            If iKey > 0 AndAlso iKey <= mCol.Count Then
                Item = CType(mCol(iKey), AccNetCacheUser)
            Else
                Item = Nothing
            End If
        End Get
    End Property

    Default Public ReadOnly Property Item(sKey As String) As AccNetCacheUser
        Get
            On Error Resume Next
            If mCol.Contains(sKey) Then
                Item = CType(mCol(sKey), AccNetCacheUser)
            Else
                Item = Nothing
            End If
        End Get
    End Property
    Public ReadOnly Property Count As Integer
        Get
            Return mCol.Count
        End Get
    End Property
    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return mCol.GetEnumerator
    End Function
    ''' <summary>
    ''' Collection.Add throws on a duplicate key, so a UserID already in the cache cannot be added
    ''' twice.
    ''' </summary>
    Public Sub AddFast(ByRef objNew As AccNetCacheUser)
        With objNew
            .Key = .UserID

            mCol.Add(objNew, .Key)

        End With
    End Sub

    Public Sub Clear()
        mCol = Nothing
        mCol = New Collection
    End Sub

    ''' <summary>
    ''' Returns 0 after replacing the cache with the API's list, -101 when the HTTP call fails, -102
    ''' when permission is denied, or -103 on a runtime error, whose text is appended to
    ''' ErrorDescription. The cache is cleared before the call, so it stays empty on -101 and -102.
    ''' bActiveOnly set to True requests active users only.
    ''' </summary>
    Public Function GetAll(Optional bActiveOnly As Boolean = False) As Integer
        Dim lRet As Integer

        On Error GoTo L1

        ErrorDescription = ""

        Clear()

        Dim l As List(Of DorvaZa.UserName.UserNameItem) = Nothing

        Dim req As New DorvaZa.UserName.GetAllRequest
        With req
            .aid = ApiCredentials.gApiAid
            .sid = ApiCredentials.gApiSid
            .tzid = TimeZoneInfo.Local.Id
            .IncludeInactive = Not bActiveOnly
        End With

        Dim rst As DorvaZa.UserName.GetAllResult
        Dim m As New OaApiClient.UserName.GetAll(ApiHttpClient.gApiHttpClient)
        If m.DoAction(req) <> 0 Then
            ErrorDescription = m.HttpError.Message
            lRet = -101
        Else
            rst = m.ResultObject
            If rst.PermissionDenied Then
                ErrorDescription = "Permission denied"
                lRet = -102
            Else
                l = rst.Users
            End If
        End If

        ' l stays Nothing after a failure; the null-conditional comparison then yields Nothing,
        ' which If treats as False, so the loop is skipped.
        If l?.Count > 0 Then
            For Each u As DorvaZa.UserName.UserNameItem In l
                AddUserApi(u)
            Next
        End If

L0:

        On Error Resume Next
        GetAll = lRet
        Exit Function

L1:

        ErrorDescription &= ToString() & ": GetAll : " & Err.Description & " (" & Hex(Err.Number) & ")" & Environment.NewLine
        lRet = -103
        Resume L0

    End Function

    Private Sub AddUserApi(u As DorvaZa.UserName.UserNameItem)
        Dim nu As New AccNetCacheUser
        nu.UserID = u.UserID
        nu.First = u.First
        nu.Last = u.Last
        nu.IsDisabled = u.IsDisabled
        nu.IsQuavabexUser = u.IsQUAVABEXUser
        AddFast(nu)
    End Sub

    ''' <summary>
    ''' Fetches one user and adds it to the cache, rejecting text that is not a braced GUID before
    ''' any API call. -102 covers an invalid id, permission denied and runtime errors alike, and
    ''' -101 means an HTTP failure.
    ''' </summary>
    Private Function GetUid(sUserID As String) As Integer
        Dim lRet As Integer

        On Error GoTo L1

        ErrorDescription = ""

        If Not AccGuidHelper.IsValidGuid(sUserID) Then
            lRet = -102
            ErrorDescription = "Invalid UserID"
        Else
            Dim req As New DorvaZa.UserName.GetListRequest
            With req
                .aid = ApiCredentials.gApiAid
                .sid = ApiCredentials.gApiSid
                .tzid = TimeZoneInfo.Local.Id
                .UserID = sUserID
                .GetUser = True
                .GetProxyToUsers = False
                .GetProxyOfUsers = False
            End With
            Dim rst As DorvaZa.UserName.GetListResult
            Dim m As New OaApiClient.UserName.GetList(ApiHttpClient.gApiHttpClient)
            If m.DoAction(req) <> 0 Then
                ErrorDescription = m.HttpError.Message
                lRet = -101
            Else
                rst = m.ResultObject
                If rst.PermissionDenied Then
                    ErrorDescription = "Permission denied"
                    lRet = -102
                Else
                    AddUserApi(rst.User)
                End If
            End If
        End If

L0:

        On Error Resume Next
        GetUid = lRet
        Exit Function

L1:

        ErrorDescription &= ToString() & ": GetUid : " & Err.Description & " (" & Hex(Err.Number) & ")" & Environment.NewLine
        lRet = -102
        Resume L0

    End Function

    ''' <summary>
    ''' The supervisor id constant maps straight to the supervisor login name with no lookup. Any
    ''' other id is read from the cache, fetched through GetUid on a miss, and gives "" if it is
    ''' still not cached; runtime errors also give "".
    ''' </summary>
    Public Function GetFirstLast(sUserID As String) As String

        On Error GoTo L1

        Dim s As String = ""

        If sUserID = accNetSupervisorID Then
            s = accNetSupervisorLoginName
        ElseIf sUserID <> accNetSupervisorID Then
            Dim bOK As Boolean = IsKeyValid(sUserID)
            If Not bOK Then
                GetUid(sUserID)
                bOK = IsKeyValid(sUserID)
            End If
            If bOK Then
                Dim u As AccNetCacheUser = CType(mCol(sUserID), AccNetCacheUser)
                s = u.GetFirstLast
            End If
        End If

L0:

        On Error Resume Next
        GetFirstLast = s
        Exit Function

L1:

        Resume L0

    End Function

    ''' <summary>
    ''' Returns False when the collection is missing or the lookup throws.
    ''' </summary>
    Public Function IsKeyValid(sKey As String) As Boolean
        Dim bOK As Boolean
        Try
            bOK = (Not mCol Is Nothing) AndAlso (mCol.Contains(sKey))
        Catch
        End Try
        Return bOK
    End Function
End Class
End Namespace
