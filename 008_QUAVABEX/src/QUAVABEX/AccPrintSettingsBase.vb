' Loads and saves one settings string per user and topic through the HeaderSetting API. Subclasses
' supply the topic, the default values and the conversion between fields and string. GetSettings
' and SaveSettings first call mySetTopic and go on only when it returns 0, because every request
' carries msTopic. A load applies the defaults, fetches the item and passes the text to
' myParseSettings. A save rebuilds the text with myCreateSettings and writes it only when it
' differs from msSettings_Old. Each method returns 0 on success or a negative code, and leaves the
' error text in ErrorDescription.
Namespace QUAVABEX
''' <summary>
''' Base class for settings for the Printing Module.
''' </summary>
Public MustInherit Class AccPrintSettingsBase

  ''' <summary>
  ''' Holds the text of the last error. Each load, save or delete overwrites it, so it only ever
  ''' describes the most recent call.
  ''' </summary>
  Private _ErrorDescription As String

  ''' <summary>
  ''' String that contains a description of an error resulting from the method calls, if one occurred.
  ''' </summary>
  ''' <value></value>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Property ErrorDescription() As String
    Get
      Return _ErrorDescription
    End Get
    Set(ByVal value As String)
      _ErrorDescription = value
    End Set
  End Property

#Region " Member Vars "

  ''' <summary>
  ''' Subclass setters raise this when a persisted value really changes. A load clears it, and so
  ''' does a save that returns 0.
  ''' </summary>
  Protected mbIsChanged As Boolean
  Private msUserID As String

  ''' <summary>
  ''' Set by mySetTopic before each load or save, and sent with every request, so the same user can
  ''' keep separate settings per topic.
  ''' </summary>
  Protected msTopic As String
  ''' <summary>
  ''' msSettings is the serialized text. msSettings_Old is the last text that was defaulted, loaded
  ''' or saved, and a save compares against it.
  ''' </summary>
  Protected msSettings As String
  Protected msSettings_Old As String

  ''' <summary>
  ''' The whole settings string is stored under this single item key within the topic.
  ''' </summary>
  Private Const ITEMKEY_Settings As String = "Settings"

#End Region

  Public Sub New()
    On Error Resume Next

    ErrorDescription = ""

    mbIsChanged = False
    msUserID = ""

    msTopic = ""

  End Sub

#Region " Properties "
  ''' <summary>
  ''' User ID for the logged in user.
  ''' </summary>
  ''' <value></value>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Property UserID() As String
    Get
      Return msUserID
    End Get
    Set(ByVal value As String)
      msUserID = value
    End Set
  End Property

  Public Property IsChanged() As Boolean
    Get
      Return mbIsChanged
    End Get
    Set(ByVal value As Boolean)
      mbIsChanged = value
    End Set
  End Property
#End Region


#Region " Methods "
  ''' <summary>
  ''' Any nonzero code from mySetTopic is returned unchanged and no request is sent; otherwise the
  ''' result of myGetSettings is returned.
  ''' </summary>
  Public Function GetSettings() As Integer
    On Error Resume Next

    ErrorDescription = ""
    GetSettings = 0

    GetSettings = Me.mySetTopic()
    If GetSettings = 0 Then
      GetSettings = myGetSettings()
    End If

  End Function

  ''' <summary>
  ''' Follows the same order as GetSettings: the topic must be resolved before mySaveSettings builds
  ''' its request.
  ''' </summary>
  Public Function SaveSettings() As Integer
    On Error Resume Next

    ErrorDescription = ""
    SaveSettings = 0

    SaveSettings = Me.mySetTopic()
    If SaveSettings = 0 Then
      SaveSettings = mySaveSettings()
    End If

  End Function

  Private Function myGetSettings() As Integer

    Dim sError As String
    sError = ""

    Try

      ' A UserID that fails AccGuidHelper.IsValidGuid with format "B" gives -101 before any
      ' defaults are applied or any request is made, so the fields keep their current values.
      If AccGuidHelper.IsValidGuid(Me.msUserID, "B") = False Then
        myGetSettings = -101
        sError = "Invalid UserID"
      End If

      ' The function value starts at 0, so it is still 0 here only when the UserID check passed.
      If myGetSettings = 0 Then

        ' Defaults are applied first, so any field absent from the stored text, or an empty stored
        ' value, ends up at its default.
        Call mySetDefaultSettings()

        Dim request As New DorvaZa.HeaderSetting.GetItemRequest()
        request.aid = ApiCredentials.gApiAid
        request.sid = ApiCredentials.gApiSid

        request.tzid = TimeZoneInfo.Local.Id

        request.UserID = Me.msUserID
        request.Topic = msTopic
        request.ItemKey = ITEMKEY_Settings

        Dim action As New OaApiClient.HeaderSetting.GetItem(ApiHttpClient.gApiHttpClient)

        ' A nonzero DoAction result is a transport failure; the HTTP error message becomes the
        ' description.
        If action.DoAction(request) <> 0 Then
          sError = action.HttpError.Message
          myGetSettings = -101
        Else
          ' Handle result
          Dim result As DorvaZa.HeaderSetting.GetItemResult
          result = action.ResultObject

          ' A denial counts as an error only when the item exists. Denied and not found falls
          ' through to the null check below.
          If result.PermissionDenied AndAlso Not result.NotFound Then
            sError = "Permission denied"
            myGetSettings = -102

          ElseIf result.HeaderSetting Is Nothing Then
            sError = "HeaderSetting is null"
            myGetSettings = -103

          Else
            ' A blank stored value leaves the defaults in place and does not touch msSettings_Old.
            If Not String.IsNullOrWhiteSpace(result.HeaderSetting.ItemValue) Then
              Me.msSettings = result.HeaderSetting.ItemValue.Trim
              Call myParseSettings()
              ' The raw trimmed text becomes the baseline. If it holds fewer fields than
              ' myCreateSettings writes, the next save that follows a change sends the longer
              ' rebuilt text.
              Me.msSettings_Old = Me.msSettings
            End If

          End If

        End If

      End If

      ' Cleared after the -101, -102 and -103 paths too, but not after an exception.
      mbIsChanged = False
    Catch ex As Exception
      myGetSettings = -1501
      'This error specifically will provide the invalid topic to the user
      sError = ex.ToString & " for topic " & msTopic
    Finally
      ErrorDescription = sError
    End Try

  End Function

  ''' <summary>
  ''' Returns 0 at once, with no request, when no setter marked a change.
  ''' </summary>
  Private Function mySaveSettings() As Integer
    Dim sError As String
    sError = ""

    Try

      If mbIsChanged = False Then
        Return 0
      End If

      If AccGuidHelper.IsValidGuid(Me.msUserID, "B") = False Then
        mySaveSettings = -101
        sError = "Invalid UserID"
      End If

      ' The text is rebuilt even when the UserID is invalid; only the write depends on the check.
      Call myCreateSettings()

      If mySaveSettings = 0 Then

        ' Changing a value and then setting it back raises mbIsChanged, but the rebuilt text
        ' equals msSettings_Old, so nothing is sent and the flag is still cleared.
        If msSettings <> msSettings_Old Then
          mySaveSettings = mySaveSettingString(ITEMKEY_Settings, msSettings)
          ' mySaveSettingString has already put its error in ErrorDescription. It is copied to
          ' sError because the Finally block below overwrites ErrorDescription.
          If mySaveSettings = 0 Then msSettings_Old = msSettings Else sError = ErrorDescription

        End If

      End If

    Catch ex As Exception
      mySaveSettings = -1501
      'This error specifically will provide the invalid topic to the user
      sError = ex.ToString & " for topic " & msTopic
    Finally
      ' On failure the flag stays set, so a later SaveSettings tries the write again.
      If mySaveSettings = 0 Then
        mbIsChanged = False
      End If
      ErrorDescription = sError
    End Try

  End Function

  ''' <summary>
  ''' Writes one key and value under the current user and topic. It returns 0, -101 for a transport
  ''' failure, -102 for a denial, or -1501 for an exception. Subclasses can use it to store extra
  ''' keys.
  ''' </summary>
  Protected Function mySaveSettingString(ByVal sItemKey As String, ByVal sItemValue As String) As Integer
    Dim sError As String
    sError = ""

    Try

      Dim headerSetting As New DorvaZa.HeaderSetting.HeaderSettingItem()
      headerSetting.UserID = msUserID
      headerSetting.Topic = msTopic
      headerSetting.ItemKey = sItemKey
      headerSetting.ItemValue = sItemValue

      Dim request As New DorvaZa.HeaderSetting.SaveRequest()
      request.aid = ApiCredentials.gApiAid
      request.sid = ApiCredentials.gApiSid

      request.tzid = TimeZoneInfo.Local.Id

      request.HeaderSetting = headerSetting

      Dim action As New OaApiClient.HeaderSetting.Save(ApiHttpClient.gApiHttpClient)

      If action.DoAction(request) <> 0 Then
        sError = action.HttpError.Message
        mySaveSettingString = -101

      ElseIf action.ResultObject.PermissionDenied Then
        sError = "Permission denied"
        mySaveSettingString = -102

      End If

    Catch ex As Exception
      mySaveSettingString = -1501
      'This error specifically will provide the invalid topic to the user
      sError = ex.ToString & " for topic " & msTopic
    Finally
      ErrorDescription = sError
    End Try

  End Function

  ''' <summary>
  ''' Removes one item key for the current user and topic. The return codes and error handling are
  ''' the same as for mySaveSettingString.
  ''' </summary>
  Protected Function myDeleteSetting(ByVal sItemKey As String) As Integer
    Dim sError As String
    sError = ""

    Try

      Dim request As New DorvaZa.HeaderSetting.DeleteRequest()
      request.aid = ApiCredentials.gApiAid
      request.sid = ApiCredentials.gApiSid

      request.tzid = TimeZoneInfo.Local.Id

      request.UserID = Me.msUserID
      request.Topic = msTopic
      request.ItemKey = sItemKey

      Dim action As New OaApiClient.HeaderSetting.Delete(ApiHttpClient.gApiHttpClient)

      If action.DoAction(request) <> 0 Then
        sError = action.HttpError.Message
        myDeleteSetting = -101

      ElseIf action.ResultObject.PermissionDenied Then
        sError = "Permission denied"
        myDeleteSetting = -102

      End If


    Catch ex As Exception
      myDeleteSetting = -1501
      'This error specifically will provide the invalid topic to the user
      sError = ex.ToString & " for topic " & msTopic
    Finally
      ErrorDescription = sError
    End Try

  End Function

  ''' <summary>
  ''' Booleans are stored as "1" or "0"; myStrToBool reads them back.
  ''' </summary>
  Protected Function myBoolToStr(ByVal b As Boolean) As String
    On Error Resume Next

    If b = True Then myBoolToStr = "1" Else myBoolToStr = "0"

  End Function

  Protected Function myStrToBool(s As String) As Boolean
    On Error Resume Next

    ' Val reads only the leading number, so "1" and "2" give True, while "0", an empty string and
    ' non-numeric text give False.
    If Val(s) <> 0 Then
      Return True
    Else
      Return False
    End If

  End Function
#End Region

  ''' <summary>
  ''' mySetTopic must set msTopic and return 0; any other value aborts the load or save.
  ''' </summary>
  Protected MustOverride Function mySetTopic() As Integer
  Protected MustOverride Sub myParseSettings()
  Protected MustOverride Sub myCreateSettings()
  Protected MustOverride Sub mySetDefaultSettings()

End Class
End Namespace
