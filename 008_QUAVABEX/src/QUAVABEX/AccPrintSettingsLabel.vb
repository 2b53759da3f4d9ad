' Keeps the Label Wizard options and persists them through the base class as one string of fields
' separated by character code 1. The current mode picks which of four topics the string is saved
' under, so each mode keeps its own saved options. Setters of persisted fields raise mbIsChanged
' only when the value actually differs, which is what lets SaveSettings skip unchanged writes. The
' range, label position and contact line properties are neither serialized nor flagged, so they
' live only in memory. myCreateSettings and myParseSettings must list the fields in the same
' order, because parsing is purely by position.
Namespace QUAVABEX
''' <summary>
''' Object contains the settings for the Label Wizard
''' </summary>
Public Class AccPrintSettingsLabel
  Inherits AccPrintSettingsBase

#Region " Enums "

  Public Enum ModeEnum As Integer
    Contact = 0
    SearchResult = 1
    ReturnAddress = 2
    Text = 3
  End Enum

  ''' <summary>
  ''' Contact unless a SetMode method is called. Set the mode before GetSettings or SaveSettings,
  ''' because the topic is chosen at call time. Changing the mode does not mark the object as
  ''' changed.
  ''' </summary>
  Private mMode As ModeEnum = ModeEnum.Contact

#End Region

#Region "Member Variables"

  Private msPrintID As String
  Private mbIsPrintPreview As Boolean

  Private msCategory As String
  Private msFormatName As String
  Private mbUseName As Boolean
  Private mbUsePosition As Boolean
  Private mbUseCompany As Boolean
  Private mbUseDept As Boolean
  Private mbUseCountry As Boolean
  Private mbUseCounty As Boolean
  Private mbUseBarcode As Boolean
  Private mbUsePostalReg As Boolean
  Private mbUseAddressOpt As Boolean
  ''' <summary>
  ''' The upper bound for UseAddrNum. It is enforced both by the setter and when stored text is
  ''' parsed.
  ''' </summary>
  Private Const mcUseAddrNum_Max As Integer = 20
  Private mlUseAddrNum As Integer
  Private msUseAddrType As String

  ''' <summary>
  ''' Copies must lie between 1 and this value; the setter and the parser both apply the limit.
  ''' </summary>
  Private Const mcCopies_Max As Integer = 1000
  Private mbUseCopies As Boolean
  Private mlCopies As Integer

  Private mbUseReturnAddress As Boolean
  Private msReturnAddressDesc As String
  Private msReturnAddressLines As String

  Private msTextLines As String

  ''' <summary>
  ''' The range and label position fields are not part of the stored text, and their setters never
  ''' raise mbIsChanged. A successful-UserID load resets them to 0 or False through
  ''' mySetDefaultSettings.
  ''' </summary>
  Private mbUseRange As Boolean
  Private mlRangeStart As Integer
  Private mlRangeEnd As Integer
  Private mlRangeLimit As Integer
  Private mlLabelRow As Integer
  Private mlLabelCol As Integer

  ''' <summary>
  ''' Not serialized either, and its setter leaves mbIsChanged alone.
  ''' </summary>
  Private msContactLines As String

  ' Label Wizard topics
  Private Const accPBUserTopic_LabelWizContact As String = "LabelWizContact"
  ''' <summary>
  ''' mySetTopic maps each mode to one of these topic names, one per mode.
  ''' </summary>
  Private Const accPBUserTopic_LabelWizSR As String = "LabelWizSR"
  Private Const accPBUserTopic_LabelWizRetAddr As String = "LabelWizRetAddr"
  Private Const accPBUserTopic_LabelWizText As String = "LabelWizText"

#End Region

#Region "Property accessors"
  Public Property PrintID() As String
    Get
      Return msPrintID
    End Get
    Set(ByVal Value As String)
      ' Nothing is turned into an empty string, so the field never holds Nothing when it is joined
      ' into the stored text.
      If Value Is Nothing Then Value = ""

      If msPrintID <> Value Then
        msPrintID = Value
        mbIsChanged = True
      End If
    End Set
  End Property

  Public Property IsPrintPreview() As Boolean
    Get
      Return mbIsPrintPreview
    End Get
    Set(ByVal Value As Boolean)
      If mbIsPrintPreview <> Value Then
        mbIsPrintPreview = Value
        mbIsChanged = True
      End If
    End Set
  End Property

  Public Property Category() As String
    Get
      Return msCategory
    End Get
    Set(ByVal Value As String)
      If Value Is Nothing Then Value = ""

      If msCategory <> Value Then
        msCategory = Value
        mbIsChanged = True
      End If
    End Set
  End Property

  Public Property FormatName() As String
    Get
      Return msFormatName
    End Get
    Set(ByVal Value As String)
      If Value Is Nothing Then Value = ""

      If msFormatName <> Value Then
        msFormatName = Value
        mbIsChanged = True
      End If
    End Set
  End Property

  Public Property UseName() As Boolean
    Get
      Return mbUseName
    End Get
    Set(ByVal Value As Boolean)
      If mbUseName <> Value Then
        mbUseName = Value
        mbIsChanged = True
      End If
    End Set
  End Property

  Public Property UsePosition() As Boolean
    Get
      Return mbUsePosition
    End Get
    Set(ByVal Value As Boolean)
      If mbUsePosition <> Value Then
        mbUsePosition = Value
        mbIsChanged = True
      End If
    End Set
  End Property

  Public Property UseCompany() As Boolean
    Get
      Return mbUseCompany
    End Get
    Set(ByVal Value As Boolean)
      If mbUseCompany <> Value Then
        mbUseCompany = Value
        mbIsChanged = True
      End If
    End Set
  End Property

  Public Property UseDept() As Boolean
    Get
      Return mbUseDept
    End Get
    Set(ByVal Value As Boolean)
      If mbUseDept <> Value Then
        mbUseDept = Value
        mbIsChanged = True
      End If
    End Set
  End Property

  Public Property UseCountry() As Boolean
    Get
      Return mbUseCountry
    End Get
    Set(ByVal Value As Boolean)
      If mbUseCountry <> Value Then
        mbUseCountry = Value
        mbIsChanged = True
      End If
    End Set
  End Property

  Public Property UseCounty() As Boolean
    Get
      Return mbUseCounty
    End Get
    Set(ByVal Value As Boolean)
      If mbUseCounty <> Value Then
        mbUseCounty = Value
        mbIsChanged = True
      End If
    End Set
  End Property

  Public Property UseBarcode() As Boolean
    Get
      Return mbUseBarcode
    End Get
    Set(ByVal Value As Boolean)
      If mbUseBarcode <> Value Then
        mbUseBarcode = Value
        mbIsChanged = True
      End If
    End Set
  End Property

  Public Property UsePostalReg() As Boolean
    Get
      Return mbUsePostalReg
    End Get
    Set(ByVal Value As Boolean)
      If mbUsePostalReg <> Value Then
        mbUsePostalReg = Value
        mbIsChanged = True
      End If
    End Set
  End Property

  Public Property UseAddressOpt() As Boolean
    Get
      Return mbUseAddressOpt
    End Get
    Set(ByVal Value As Boolean)
      If mbUseAddressOpt <> Value Then
        mbUseAddressOpt = Value
        mbIsChanged = True
      End If
    End Set
  End Property

  Public Property UseAddrNum() As Integer
    Get
      Return mlUseAddrNum
    End Get
    Set(ByVal Value As Integer)
      If mlUseAddrNum <> Value Then
        ' An out-of-range value is ignored silently. For example, 25 leaves both the old number
        ' and mbIsChanged as they were.
        If (Value >= 0 And Value <= mcUseAddrNum_Max) Then
          mlUseAddrNum = Value
          mbIsChanged = True
        End If
      End If
    End Set
  End Property

  Public Property UseAddrType() As String
    Get
      Return msUseAddrType
    End Get
    Set(ByVal Value As String)
      ' Unlike the other string setters, this one does not map Nothing to an empty string. VB's <>
      ' still treats Nothing and "" as equal, so that case is not a change.
      If msUseAddrType <> Value Then
        msUseAddrType = Value
        mbIsChanged = True
      End If
    End Set
  End Property

  Public Property UseCopies() As Boolean
    Get
      Return mbUseCopies
    End Get
    Set(ByVal Value As Boolean)
      If mbUseCopies <> Value Then
        mbUseCopies = Value
        mbIsChanged = True
      End If
    End Set
  End Property

  Public Property Copies() As Integer
    Get
      Return mlCopies
    End Get
    Set(ByVal Value As Integer)
      If mlCopies <> Value Then
        ' Zero, negative values and values above 1000 are ignored without raising mbIsChanged.
        If (Value > 0 And Value <= mcCopies_Max) Then
          mlCopies = Value
          mbIsChanged = True
        End If
      End If
    End Set
  End Property

  Public Property UseRange() As Boolean
    Get
      Return mbUseRange
    End Get
    Set(ByVal Value As Boolean)
      ' No mbIsChanged here, since the value is not stored; the same holds for the range and label
      ' position setters below.
      If mbUseRange <> Value Then
        mbUseRange = Value
      End If
    End Set
  End Property

  Public Property RangeStart() As Integer
    Get
      Return mlRangeStart
    End Get
    Set(ByVal Value As Integer)
      If mlRangeStart <> Value Then
        mlRangeStart = Value
      End If
    End Set
  End Property

  Public Property RangeEnd() As Integer
    Get
      Return mlRangeEnd
    End Get
    Set(ByVal Value As Integer)
      If mlRangeEnd <> Value Then
        mlRangeEnd = Value
      End If
    End Set
  End Property

  Public Property RangeLimit() As Integer
    Get
      Return mlRangeLimit
    End Get
    Set(ByVal Value As Integer)
      If mlRangeLimit <> Value Then
        mlRangeLimit = Value
      End If
    End Set
  End Property

  Public Property LabelRow() As Integer
    Get
      Return mlLabelRow
    End Get
    Set(ByVal Value As Integer)
      If mlLabelRow <> Value Then
        mlLabelRow = Value
      End If
    End Set
  End Property

  Public Property LabelCol() As Integer
    Get
      Return mlLabelCol
    End Get
    Set(ByVal Value As Integer)
      If mlLabelCol <> Value Then
        mlLabelCol = Value
      End If
    End Set
  End Property

  Public Property UseReturnAddress() As Boolean
    Get
      Return mbUseReturnAddress
    End Get
    Set(ByVal Value As Boolean)
      If mbUseReturnAddress <> Value Then
        mbUseReturnAddress = Value
        mbIsChanged = True
      End If
    End Set
  End Property

  Public Property ReturnAddressDesc() As String
    Get
      Return msReturnAddressDesc
    End Get
    Set(ByVal Value As String)
      If Value Is Nothing Then Value = ""

      If msReturnAddressDesc <> Value Then
        msReturnAddressDesc = Value
        mbIsChanged = True
      End If
    End Set
  End Property

  Public Property ReturnAddressLines() As String
    Get
      Return msReturnAddressLines
    End Get
    Set(ByVal Value As String)
      If Value Is Nothing Then Value = ""

      If msReturnAddressLines <> Value Then
        msReturnAddressLines = Value
        mbIsChanged = True
      End If
    End Set
  End Property


  Public Property TextLines() As String
    Get
      Return msTextLines
    End Get
    Set(ByVal Value As String)
      If Value Is Nothing Then Value = ""

      If msTextLines <> Value Then
        msTextLines = Value
        mbIsChanged = True
      End If
    End Set
  End Property

  Public Property ContactLines() As String
    Get
      Return msContactLines
    End Get
    Set(ByVal Value As String)
      If Value Is Nothing Then Value = ""

      ' No mbIsChanged, because contact lines are never written to the settings string.
      If msContactLines <> Value Then
        msContactLines = Value
      End If
    End Set
  End Property

#End Region

#Region " Public Methods "

  ''' <summary>
  ''' Is mode contact
  ''' </summary>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Function IsModeContact() As Boolean
    ' Compares the enum values. The four Is methods are mutually exclusive, and exactly one of
    ' them is True at any time.
    Return ModeEnum.Contact.Equals(mMode)
  End Function
  ''' <summary>
  ''' Is mode rsearch results
  ''' </summary>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Function IsModeSearchResult() As Boolean
    Return ModeEnum.SearchResult.Equals(mMode)
  End Function
  ''' <summary>
  ''' Is mode return address
  ''' </summary>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Function IsModeReturnAddress() As Boolean
    Return ModeEnum.ReturnAddress.Equals(mMode)
  End Function
  ''' <summary>
  ''' Is mode text
  ''' </summary>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Function IsModeText() As Boolean
    Return ModeEnum.Text.Equals(mMode)
  End Function
  ''' <summary>
  ''' Set the mode to contact
  ''' </summary>
  ''' <remarks></remarks>
  Public Sub SetModeContact()
    mMode = ModeEnum.Contact
  End Sub
  ''' <summary>
  ''' Set the mode to search results
  ''' </summary>
  ''' <remarks></remarks>
  Public Sub SetModeSearchResult()
    mMode = ModeEnum.SearchResult
  End Sub
  ''' <summary>
  ''' Set the mode to return address
  ''' </summary>
  ''' <remarks></remarks>
  Public Sub SetModeReturnAddress()
    mMode = ModeEnum.ReturnAddress
  End Sub

  ''' <summary>
  ''' Set the mode to Text
  ''' </summary>
  Public Sub SetModeText()
    mMode = ModeEnum.Text
  End Sub

#End Region

#Region " Implement BackendBase Methods "

  Protected Overrides Function mySetTopic() As Integer
    On Error Resume Next
    ' The topic is chosen per mode, so each mode loads and saves its own copy of the settings.
    Select Case mMode
      Case ModeEnum.Contact
        msTopic = accPBUserTopic_LabelWizContact
      Case ModeEnum.SearchResult
        msTopic = accPBUserTopic_LabelWizSR
      Case ModeEnum.ReturnAddress
        msTopic = accPBUserTopic_LabelWizRetAddr
      Case ModeEnum.Text
        msTopic = accPBUserTopic_LabelWizText
      ' Returns -4325, which GetSettings and SaveSettings pass back without sending any request.
      Case Else
        mySetTopic = -4325
        ErrorDescription = "Unable to get/set the settings, invalid Label Wizard Mode: " & mMode.ToString
    End Select
  End Function

  ''' <summary>
  ''' Fills the fields from msSettings by position. It must use the same order as myCreateSettings.
  ''' </summary>
  Protected Overrides Sub myParseSettings()
    On Error Resume Next

    Dim aFlds() As String = Nothing
    Dim sSeparator As String
    sSeparator = ""

    ' Empty text leaves every field untouched, which after a load means the defaults.
    If msSettings.Length > 0 Then
      ' Character code 1 is the field separator. No field value may contain it, or every later
      ' field shifts one position.
      sSeparator = Convert.ToChar(1)
      aFlds = Split(msSettings, sSeparator)

      Dim ub As Integer
      ub = UBound(aFlds)

      Dim i As Integer
      i = 0
      ' Each step reads the next position only if it exists. For example, text with three fields
      ' sets PrintID, Category and FormatName and leaves everything else at its default.
      If i <= ub Then msPrintID = aFlds(i) : i = i + 1
      If i <= ub Then msCategory = aFlds(i) : i = i + 1
      If i <= ub Then msFormatName = aFlds(i) : i = i + 1
      If i <= ub Then mbUseName = myStrToBool(aFlds(i)) : i = i + 1
      If i <= ub Then mbUsePosition = myStrToBool(aFlds(i)) : i = i + 1
      If i <= ub Then mbUseCompany = myStrToBool(aFlds(i)) : i = i + 1
      If i <= ub Then mbUseDept = myStrToBool(aFlds(i)) : i = i + 1
      If i <= ub Then mbUseCountry = myStrToBool(aFlds(i)) : i = i + 1
      If i <= ub Then mbUseCounty = myStrToBool(aFlds(i)) : i = i + 1
      If i <= ub Then mbUseBarcode = myStrToBool(aFlds(i)) : i = i + 1
      If i <= ub Then mbUsePostalReg = myStrToBool(aFlds(i)) : i = i + 1
      If i <= ub Then mbUseAddressOpt = myStrToBool(aFlds(i)) : i = i + 1
      If i <= ub Then
        ' Val then CInt. Values outside 0 to 20 fall back to 0, so both "25" and "abc" give 0.
        mlUseAddrNum = CInt(Val(aFlds(i)))
        If mlUseAddrNum < 0 Or mlUseAddrNum > mcUseAddrNum_Max Then mlUseAddrNum = 0
        i = i + 1
      End If
      If i <= ub Then msUseAddrType = aFlds(i) : i = i + 1
      If i <= ub Then mbUseCopies = myStrToBool(aFlds(i)) : i = i + 1
      If i <= ub Then
        mlCopies = CInt(Val(aFlds(i)))
        ' Invalid counts fall back to 1. For example, "0" or "5000" gives 1 copy.
        If mlCopies <= 0 Or mlCopies > mcCopies_Max Then mlCopies = 1
        i = i + 1
      End If
      If i <= ub Then mbUseReturnAddress = myStrToBool(aFlds(i)) : i = i + 1
      If i <= ub Then msReturnAddressDesc = aFlds(i) : i = i + 1
      If i <= ub Then msReturnAddressLines = aFlds(i) : i = i + 1
      If i <= ub Then msTextLines = aFlds(i) : i = i + 1
      ' The last field, at index 20, so a complete string holds 21 fields.
      If i <= ub Then mbIsPrintPreview = myStrToBool(aFlds(i)) : i = i + 1
    End If
  End Sub

  Protected Overrides Sub myCreateSettings()
    On Error Resume Next

    ' Sized for indexes 0 to 50, but only 0 to 20 are filled.
    Dim aFlds(50) As String
    Dim sSeparator, sSettings As String
    sSeparator = "" : sSettings = ""

    sSeparator = Convert.ToChar(1)

    Dim i As Integer
    i = 0
    aFlds(i) = msPrintID : i = i + 1
    aFlds(i) = msCategory : i = i + 1
    aFlds(i) = msFormatName : i = i + 1
    aFlds(i) = myBoolToStr(mbUseName) : i = i + 1
    aFlds(i) = myBoolToStr(mbUsePosition) : i = i + 1
    aFlds(i) = myBoolToStr(mbUseCompany) : i = i + 1
    aFlds(i) = myBoolToStr(mbUseDept) : i = i + 1
    aFlds(i) = myBoolToStr(mbUseCountry) : i = i + 1
    aFlds(i) = myBoolToStr(mbUseCounty) : i = i + 1
    aFlds(i) = myBoolToStr(mbUseBarcode) : i = i + 1
    aFlds(i) = myBoolToStr(mbUsePostalReg) : i = i + 1
    aFlds(i) = myBoolToStr(mbUseAddressOpt) : i = i + 1
    aFlds(i) = mlUseAddrNum.ToString() : i = i + 1
    aFlds(i) = msUseAddrType : i = i + 1
    aFlds(i) = myBoolToStr(mbUseCopies) : i = i + 1
    aFlds(i) = mlCopies.ToString() : i = i + 1
    aFlds(i) = myBoolToStr(mbUseReturnAddress) : i = i + 1
    aFlds(i) = msReturnAddressDesc : i = i + 1
    aFlds(i) = msReturnAddressLines : i = i + 1
    aFlds(i) = msTextLines : i = i + 1
    ' i is not advanced after the last field, so it stays at 20, the index of the final entry.
    aFlds(i) = myBoolToStr(mbIsPrintPreview)
    ' The first field is placed without a separator. The loop then adds a separator before each of
    ' fields 1 through 20, giving 21 fields and 20 separators.
    sSettings = aFlds(0)
    Dim h As Integer : h = i
    For i = 1 To h
      sSettings = sSettings + sSeparator + aFlds(i)
    Next

    msSettings = sSettings
  End Sub

#End Region

  ''' <summary>
  ''' The base constructor runs first and clears msTopic and mbIsChanged. The defaults then give
  ''' msSettings and msSettings_Old equal starting text.
  ''' </summary>
  Public Sub New()
    mySetDefaultSettings()
  End Sub

  ''' <summary>
  ''' Also called at the start of each load that passes the UserID check. It assigns the fields
  ''' directly, so it never raises mbIsChanged.
  ''' </summary>
  Protected Overrides Sub mySetDefaultSettings()
    On Error Resume Next

    msPrintID = ""
    mbIsPrintPreview = False

    msCategory = ""
    msFormatName = ""
    mbUseName = True
    mbUsePosition = False
    mbUseCompany = False
    mbUseDept = False
    mbUseCountry = False
    mbUseCounty = False
    mbUseBarcode = False
    mbUsePostalReg = False
    mbUseAddressOpt = False
    mlUseAddrNum = 0
    msUseAddrType = ""

    mbUseCopies = True
    mlCopies = 1

    ' Range settings
    mbUseRange = False
    mlRangeStart = 0
    mlRangeEnd = 0
    mlRangeLimit = 0

    ' Print on preference
    mlLabelRow = 0
    mlLabelCol = 0

    ' Return Address
    mbUseReturnAddress = False   ' off by default
    msReturnAddressDesc = ""
    msReturnAddressLines = ""

    ' Text
    msTextLines = ""

    ' Contact
    msContactLines = ""

    ' Making the baseline the default text means a later save that rebuilds exactly the defaults
    ' sends nothing. This holds even when no item exists yet for the topic.
    Call myCreateSettings()

    msSettings_Old = msSettings
  End Sub
End Class
End Namespace
