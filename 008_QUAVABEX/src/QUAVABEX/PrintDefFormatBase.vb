Namespace QUAVABEX
Public MustInherit Class PrintDefFormatBase
    Private _ErrorDescription As String
    Public Property ErrorDescription() As String
        Get
            Return _ErrorDescription
        End Get
        Set(ByVal Value As String)
            _ErrorDescription = Value
        End Set
    End Property

    Public ReadOnly Property IsReadOnly() As Boolean
        Get
            Return _OwnerUid = "{00000000-0000-0000-0000-000000000000}"
        End Get
    End Property

    ' User Props
    Private _PrintID As String
    Public Property PrintID() As String
        Get
            Return _PrintID
        End Get
        Set(ByVal Value As String)
            _PrintID = Value
        End Set
    End Property

    Private _IsDeleted As Boolean
    Public Property IsDeleted() As Boolean
        Get
            Return _IsDeleted
        End Get
        Set(ByVal Value As Boolean)
            _IsDeleted = Value
        End Set
    End Property

    Private _OwnerUid As String
    Public Property OwnerUid() As String
        Get
            Return _OwnerUid
        End Get
        Set(ByVal Value As String)
            _OwnerUid = Value
        End Set
    End Property

    Private _CategoryName As String
    Public Property CategoryName() As String
        Get
            Return _CategoryName
        End Get
        Set(ByVal Value As String)
            _CategoryName = Value
        End Set
    End Property

    Private _FormatName As String
    Public Property FormatName() As String
        Get
            Return _FormatName
        End Get
        Set(ByVal Value As String)
            _FormatName = Value
        End Set
    End Property

    Public Sub New()
        ClearValuesBase()
        Me.ErrorDescription = ""
    End Sub

    Protected Sub ClearValuesBase()
        On Error Resume Next

        _PrintID = ""
        _OwnerUid = ""
        _CategoryName = ""
        _FormatName = ""
    End Sub

    Protected Sub CopyBase(objDest As PrintDefFormatBase)
        On Error Resume Next
        With objDest
            .PrintID = _PrintID
            .OwnerUid = _OwnerUid
            .CategoryName = _CategoryName
            .FormatName = _FormatName
        End With
    End Sub

End Class
End Namespace
