' Abstract base holding the identity and naming fields shared by print definition formats, plus
' the error text left by the last operation; ClearValuesBase resets those fields and CopyBase
' transfers them to another instance.
#Region "Imports"

#End Region

Namespace QUAVABEX
Public MustInherit Class PrintDefFormatBase

#Region "Constants"
#End Region

#Region "Classwide Variables"
#End Region

#Region "Constructor / Destructor"

    ''' <summary>
    ''' Starts every instance with empty-string identity fields rather than Nothing; IsDeleted keeps
    ''' its default False.
    ''' </summary>
    Public Sub New()
        ClearValuesBase()
        ErrorDescription = ""
    End Sub
#End Region

#Region "Properties"

    Private _ErrorDescription As String
    Public Property ErrorDescription() As String
        Get
            Return _ErrorDescription
        End Get
        Set(ByVal Value As String)
            _ErrorDescription = Value
        End Set
    End Property

    Public ReadOnly Property IsReadOnly As Boolean
        Get
            ' Compares OwnerUid as text against one fixed braced GUID string, so the same value
            ' written without braces does not count.
            Return If(_OwnerUid = "{00000000-0000-0000-0000-000000000000}", True, False)
        End Get
    End Property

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
#End Region

#Region "Methods"
    Protected Sub ClearValuesBase()
        ' An error on one assignment is skipped, and the remaining assignments still run.
        On Error Resume Next
        _PrintID = ""
        _OwnerUid = ""
        _CategoryName = ""
        _FormatName = ""
    End Sub

    ''' <summary>
    ''' Copies only PrintID, OwnerUid, CategoryName and FormatName, through the destination's
    ''' setters; IsDeleted and ErrorDescription are not copied. Under On Error Resume Next a Nothing
    ''' destination makes every assignment fail silently, so the call does nothing.
    ''' </summary>
    Protected Sub CopyBase(ByVal objDest As PrintDefFormatBase)
        On Error Resume Next
        With objDest
            .PrintID = _PrintID
            .OwnerUid = _OwnerUid
            .CategoryName = _CategoryName
            .FormatName = _FormatName
        End With
    End Sub

#End Region

End Class
End Namespace
