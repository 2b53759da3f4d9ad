' Loads a user's phone book preferences: an update schedule and two prompt flags, with defaults
' set in the constructor. GetSettings checks the UserID, resets the defaults, and asks the
' HeaderSetting API for three item keys under the "uSet" topic. Returned values then overwrite the
' defaults. It returns 0 or a negative error code and stores matching text in ErrorDescription, so
' UserID must be set to a valid non-null GUID first.
Namespace QUAVABEX
Public Class AccPBUserSettings

  Public Property ErrorDescription As String = ""

  Protected Enum Updates_Enum
    Never = 0
    Every2Weeks = 1
  End Enum

  Const accPBUserTopic_Settings As String = "uSet"

  Const ITEMKEY_Updates As String = "Updates"
  Const ITEMKEY_PromptOnCloseForm As String = "PromptOnCloseForm"
  Const ITEMKEY_PromptOnFileExit As String = "PromptOnFileExit"

  ''' <summary>
  ''' Stored update values outside 0 to Updates_Max are ignored, so miUpdates keeps its default.
  ''' </summary>
  Const Updates_Max As Integer = 1 'integer

  Private msUserID As String = ""
  Public Property UserID As String
    Set(value As String)
      ' A value that fails the GUID check is dropped silently, and the previous UserID stays in
      ' place.
      If AccGuidHelper.IsValidGuid(value, "B") Then msUserID = value
    End Set
    Get
      Return msUserID
    End Get
  End Property

  Public Property PromptOnCloseForm As Boolean
  Public Property PromptOnFileExit As Boolean

  'Updates (integer)
  Private Property miUpdates As Updates_Enum

  Public Function IsUpdates_Every2Weeks() As Boolean
    IsUpdates_Every2Weeks = (miUpdates = Updates_Enum.Every2Weeks)
  End Function

  Public Sub New()
    SetDefaultSettings()
  End Sub

  Private Sub SetDefaultSettings()
    On Error Resume Next

    miUpdates = Updates_Enum.Every2Weeks

    PromptOnCloseForm = True
    PromptOnFileExit = True

  End Sub

  Public Function GetSettings() As Integer

    Dim ErrNum As Integer = 0
    Dim oaRc As Integer
    Dim ErrDesc As String = ""
    Try

      'Check UserID
      If Not AccGuidHelper.IsValidGuidAndNotNullGuid(msUserID, "B") Then
        ErrNum = -133 'Invalid UserID
        ErrDesc = "Invalid UserID"
      Else
        ' Defaults are restored before reading, so keys missing from the response fall back to
        ' them rather than to values from an earlier call.
        SetDefaultSettings()
      End If

      Dim nInts As Integer 'vbLong/Integer
      Dim settingsRowList As List(Of DorvaZa.HeaderSetting.HeaderSettingItem) = Nothing

      If ErrNum = 0 Then
        Dim itemKeyList As New List(Of String) From {
          ITEMKEY_Updates,
          ITEMKEY_PromptOnCloseForm,
          ITEMKEY_PromptOnFileExit}
        Dim apiRequestObj As New DorvaZa.HeaderSetting.GetListRequest With {
          .aid = ApiCredentials.gApiAid,
          .sid = ApiCredentials.gApiSid,
          .tzid = TimeZoneInfo.Local.Id,
          .UserID = msUserID,
          .Topic = accPBUserTopic_Settings,
          .ItemKeys = itemKeyList
        }

        Dim apiCallObj As New OaApiClient.HeaderSetting.GetList(ApiHttpClient.gApiHttpClient)

        oaRc = apiCallObj.DoAction(apiRequestObj)

        If oaRc <> 0 Then
          ErrDesc = apiCallObj.HttpError.Message
          ErrNum = -101 'Function call failed: {0}
        Else
          Dim apiResultObj As DorvaZa.HeaderSetting.GetListResult = apiCallObj.ResultObject

          ' A result that is both permission denied and not found counts as success and uses
          ' whatever HeaderSettings holds.
          If apiResultObj.PermissionDenied AndAlso Not apiResultObj.NotFound Then
            ErrDesc = "Permission denied"
            ErrNum = -102 'Permission denied ({0})
          Else
            settingsRowList = apiResultObj.HeaderSettings
          End If
        End If
      End If

      ' When the list is null, the null-conditional Count yields Nothing, so the test fails and
      ' the defaults stand.
      If ErrNum = 0 AndAlso settingsRowList?.Count > 0 Then
        'Cycle through each setting record and get setting values
        For Each settingsRowObj As DorvaZa.HeaderSetting.HeaderSettingItem In settingsRowList
          Dim settingValue As String = settingsRowObj.ItemValue ' Setting.sspSettingsValue
          If String.IsNullOrEmpty(settingValue) Then settingValue = ""

          Select Case settingsRowObj.ItemKey 'Setting.sspSettingsName

            Case ITEMKEY_Updates
              ' Val reads a leading number, so non-numeric or empty text gives 0 (Never), while
              ' "5" is out of range and skipped.
              nInts = CInt(Val(settingValue))
              If nInts >= 0 And nInts <= Updates_Max Then
                miUpdates = CType(nInts, Updates_Enum)
              End If

            Case ITEMKEY_PromptOnCloseForm
              ' Only the exact string "1" turns the prompt on, and "true" or "" turns it off.
              PromptOnCloseForm = settingValue.Equals("1")

            Case ITEMKEY_PromptOnFileExit
              PromptOnFileExit = settingValue.Equals("1")

          End Select

        Next
      End If

    Catch ex As Exception
      ErrNum = -199 'General Error (QUAVABEX.AccPBSettingsUser.GetSettings): {0}
      ErrDesc = ex.ToString

    Finally
      ' Runs on every path, so ErrorDescription is reset to "" on success.
      ErrorDescription = ErrDesc

    End Try

    Return ErrNum

  End Function

End Class
End Namespace
