' Turns a document format type, a merge document path and a header file into a packed string of
' INI-style entries, which collects in SavedParams. SetSavedParams maps DocFormatType to an
' OFFICEA.INI section and then appends the UForm and DataDef keys through myWriteString. It
' returns 0 on success, -198 for a format type with no section, and -193 if a runtime error
' occurs. SavedParams is appended to and never cleared here, so a second call adds the two entries
' again.
Namespace QUAVABEX
#Region "Module_CreateDocumentFormats: AccMenuDocFormatMacroParams"

Public Class AccMenuDocFormatMacroParams
  Private msErrorDescription As String
  Private msSavedParams As String
  Private mlDocFormatType As AccMenuConstants.DocFormatType_Enum
  Private msMergeDocPathAndFile As String
  Private msHeaderFile As String

  ' properties
  Public Property ErrorDescription() As String
    Get
      Return msErrorDescription
    End Get
    Set(ByVal Value As String)
      msErrorDescription = Value
    End Set
  End Property

  Public Property SavedParams() As String
    Get
      Return msSavedParams
    End Get
    Set(ByVal Value As String)
      msSavedParams = Value
    End Set
  End Property

  ''' <summary>
  ''' Unlike the settings class, this setter does no range check. An unsupported type is caught only
  ''' later, when SetSavedParams reaches its Case Else.
  ''' </summary>
  Public Property DocFormatType() As AccMenuConstants.DocFormatType_Enum
    Get
      Return mlDocFormatType
    End Get
    Set(ByVal Value As AccMenuConstants.DocFormatType_Enum)
      mlDocFormatType = Value
    End Set
  End Property

  Public Property MergeDocPathAndFile() As String
    Get
      Return msMergeDocPathAndFile
    End Get
    Set(ByVal Value As String)
      msMergeDocPathAndFile = Value
    End Set
  End Property

  Public Property HeaderFile() As String
    Get
      Return msHeaderFile
    End Get
    Set(ByVal Value As String)
      msHeaderFile = Value
    End Set
  End Property

  ' methods
  Private Sub myWriteString(ByRef sSection As String, ByRef sKey As String, ByRef sValue As String, ByRef sIniFile As String)
    Dim cSepRecord As String = CStr(Convert.ToChar(1))
    Dim cSepField As String = CStr(Convert.ToChar(2))
    Dim cSepFixed As String = CStr(Convert.ToChar(3))

    msSavedParams &= cSepRecord & (sIniFile & ":" & sSection & ":" & sKey).ToUpper() & _
                   cSepField & sValue & cSepFixed
  End Sub

  Public Function SetSavedParams() As Integer
    Dim lRetVal As Integer
    On Error GoTo L1
    Dim sIniFile As String
    Dim sSection As String = ""

    sIniFile = AccMenuConstants.OA_OFFICEA_INI
    ' Disabled and Invalid have no section, so they fall to Case Else along with any other value.
    Select Case mlDocFormatType
      Case AccMenuConstants.DocFormatType_Enum.Letter
        sSection = AccMenuConstants.OA_INI_LETTER
      Case AccMenuConstants.DocFormatType_Enum.Envelope
        sSection = AccMenuConstants.OA_INI_ENVELOPE
      Case AccMenuConstants.DocFormatType_Enum.Label
        sSection = AccMenuConstants.OA_INI_LABEL
      Case AccMenuConstants.DocFormatType_Enum.Form
        sSection = AccMenuConstants.OA_INI_FORM
      Case AccMenuConstants.DocFormatType_Enum.Report
        sSection = AccMenuConstants.OA_INI_REPORT
      Case Else
        lRetVal = -198    ' Invalid Doc Format Type
        msErrorDescription = "Invalid Doc Format Type: " & _
                             mlDocFormatType.ToString()
    End Select

    ' lRetVal starts at 0, so the entries are written only when a section was found.
    If (lRetVal = 0) Then
      ' The order is fixed: the UForm entry comes before the DataDef entry in SavedParams.
      myWriteString(sSection, "UForm", MergeDocPathAndFile, sIniFile)

      myWriteString(sSection, "DataDef", HeaderFile, sIniFile)
    End If

L0:
    On Error Resume Next
    SetSavedParams = lRetVal
    Exit Function

L1:
    ' The message is appended rather than replacing earlier text, and it is prefixed with the
    ' object's ToString() result.
    msErrorDescription &= ToString() & ": Unable to save the macro label parameters: " & Err.Description & Environment.NewLine
    lRetVal = -193
    ' Resuming at L0 clears the error state, and the function then returns -193.
    Resume L0

  End Function

  Public Sub New()
    ' initialise properties
    On Error Resume Next

    ' Goes through the property setters. This is safe here because none of them validate, so
    ' DocFormatType really does become Invalid.
    ErrorDescription = ""
    SavedParams = ""
    DocFormatType = AccMenuConstants.DocFormatType_Enum.Invalid
    MergeDocPathAndFile = ""
    HeaderFile = ""
  End Sub

End Class
#End Region
End Namespace
