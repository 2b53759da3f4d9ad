' Holds one cached user: ID, first and last name, and disabled and product-user flags, filled from
' web API results by the user cache and login classes. The name getters substitute fixed text for
' one reserved user ID. GetFirstLast builds a display name through those getters, so the
' substitution reaches it too.
Namespace QUAVABEX
Public Class AccNetCacheUser

#Region "Properties"
    Private msFirst, msLast As String
    Private _Key As String
    Private _UserID As String
    Private _IsDisabled As Boolean
    Private _IsQuavabexUser As Boolean

    Public Property Key() As String
        Get
            Return _Key
        End Get
        Set(ByVal value As String)
            _Key = value
        End Set
    End Property

    Public Property UserID() As String
        Get
            Return _UserID
        End Get
        Set(ByVal value As String)
            _UserID = value
        End Set
    End Property

    Public Property First() As String
        Get
            ' Names are swapped on read only, so the stored values survive and return if UserID
            ' changes.
            If _UserID = "{00000000-0000-0000-0000-000000000100}" Then
                Return ""
            Else
                Return msFirst
            End If
        End Get
        Set(ByVal value As String)
            msFirst = value
        End Set
    End Property

    Public Property Last() As String
        Get
            If _UserID = "{00000000-0000-0000-0000-000000000100}" Then
                Return "No Owner"
            Else
                Return msLast
            End If
        End Get
        Set(ByVal value As String)
            msLast = value
        End Set
    End Property

    Public Property IsDisabled() As Boolean
        Get
            Return _IsDisabled
        End Get
        Set(ByVal value As Boolean)
            _IsDisabled = value
        End Set
    End Property

    Public Property IsQuavabexUser() As Boolean
        Get
            Return _IsQuavabexUser
        End Get
        Set(ByVal value As Boolean)
            _IsQuavabexUser = value
        End Set
    End Property
#End Region

    Public Function GetFirstLast(Optional ByVal bShowInactiveStatus As Boolean = False) As String

        On Error Resume Next
        ' Trim removes the joining space when a part is empty, e.g. First "" and Last "Smith" give
        ' "Smith"; for the reserved ID the result is "No Owner".
        GetFirstLast = (First & " " & Last).Trim

        If bShowInactiveStatus Then
            ' The inactive tag is added only when it is requested and the user is disabled.
            If IsDisabled Then
                GetFirstLast = GetFirstLast & " [inactive]"
            End If
        End If

    End Function
    Public Sub ClearData()

        On Error Resume Next
        ' Key, IsDisabled and IsQuavabexUser are not reset. Names start as "" rather than Nothing.
        _UserID = ""
        msFirst = ""
        msLast = ""

    End Sub
    Public Sub New()
        MyBase.New()

        ClearData()

    End Sub
End Class
End Namespace
