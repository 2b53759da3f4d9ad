' Holds the settings for one document format: the document and header paths, the format type, the
' word processor, and three flags for editing, creating and deleting public documents. The
' constructor resets every field through SetDefaultSettings. The DocFormatType and WordProcessor
' setters accept only values inside the bounds in AccMenuConstants and otherwise keep the current
' value without raising an error, so callers cannot tell whether an assignment was rejected.
Namespace QUAVABEX
#Region "Module_CreateDocumentFormats: AccMenuCreateDocFormatSettings"
Public Class AccMenuCreateDocFormatSettings

  Private msErrorDescription As String
  Private msDocPathAndFile As String
  Private msDocHeaderPathAndFile As String
  ''' <summary>
  ''' Starts as Invalid, and stays that way until a caller assigns a value in range.
  ''' </summary>
  Private mlDocFormatType As AccMenuConstants.DocFormatType_Enum
  Private mlWordProcessor As AccMenuConstants.WordProcessor_Enum
  Private mbCanEditPublicDocs As Boolean
  Private mbCanCreatePublicDocs As Boolean
  Private mbCanDeletePublicDocs As Boolean

  Public Property ErrorDescription() As String
    Get
      Return msErrorDescription
    End Get
    Set(ByVal Value As String)
      msErrorDescription = Value
    End Set
  End Property

  Public Property DocPathAndFile() As String
    Get
      Return msDocPathAndFile
    End Get
    Set(ByVal Value As String)
      msDocPathAndFile = Value
    End Set
  End Property

  Public Property DocHeaderPathAndFile() As String
    Get
      Return msDocHeaderPathAndFile
    End Get
    Set(ByVal Value As String)
      msDocHeaderPathAndFile = Value
    End Set
  End Property

  Public Property DocFormatType() As AccMenuConstants.DocFormatType_Enum
    Get
      Return mlDocFormatType
    End Get
    Set(ByVal Value As AccMenuConstants.DocFormatType_Enum)
      ' Is this an ok value?
      If (Value >= AccMenuConstants.DocFormatType_Min) AndAlso (Value <= AccMenuConstants.DocFormatType_Max) Then
        mlDocFormatType = Value
      End If
    End Set
  End Property

  Public Property WordProcessor() As AccMenuConstants.WordProcessor_Enum
    Get
      Return mlWordProcessor
    End Get
    Set(ByVal Value As AccMenuConstants.WordProcessor_Enum)
      ' The same silent rejection applies here: anything other than 0 or 1 leaves the previous
      ' word processor in place, which is MSWord after construction.
      If (Value >= AccMenuConstants.WordProcessor_Min) AndAlso (Value <= AccMenuConstants.WordProcessor_Max) Then
        mlWordProcessor = Value
      End If
    End Set
  End Property

  ' properties
  Public Property CanEditPublicDocs() As Boolean
    Get
      Return mbCanEditPublicDocs
    End Get
    Set(ByVal Value As Boolean)
      mbCanEditPublicDocs = Value
    End Set
  End Property

  Public Property CanCreatePublicDocs() As Boolean
    Get
      Return mbCanCreatePublicDocs
    End Get
    Set(ByVal Value As Boolean)
      mbCanCreatePublicDocs = Value
    End Set
  End Property

  Public Property CanDeletePublicDocs() As Boolean
    Get
      Return mbCanDeletePublicDocs
    End Get
    Set(ByVal Value As Boolean)
      mbCanDeletePublicDocs = Value
    End Set
  End Property

  ' methods
  Sub New()
    ' Calling SetDefaultSettings here gives every new instance empty paths, an Invalid format
    ' type, MSWord, and all three permission flags off.
    SetDefaultSettings()
  End Sub

  ''' <summary>
  ''' Writes the fields directly rather than through the properties, so the range checks in the
  ''' setters play no part in the defaults.
  ''' </summary>
  Private Sub SetDefaultSettings()
    ' Set each of the object properties to a default value
    On Error Resume Next

    msErrorDescription = ""
    msDocPathAndFile = ""
    msDocHeaderPathAndFile = ""
    mlDocFormatType = AccMenuConstants.DocFormatType_Enum.Invalid
    mlWordProcessor = AccMenuConstants.WordProcessor_Enum.MSWord
    ' All permissions default to False, so a caller has to grant each one explicitly.
    mbCanEditPublicDocs = False
    mbCanCreatePublicDocs = False
    mbCanDeletePublicDocs = False
  End Sub
End Class
#End Region
End Namespace
