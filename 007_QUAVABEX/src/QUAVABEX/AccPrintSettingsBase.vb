Imports System.Security.Cryptography

Namespace QUAVABEX
''' <summary>
''' Base for per-user settings, kept as one text value per topic through the HeaderSetting API. A
''' subclass names the topic, supplies defaults and converts between its own fields and msSettings.
''' </summary>
Public MustInherit Class AccPrintSettingsBase
    Private _ErrorDescription As String
    Public Property ErrorDescription() As String
        Set(ByVal value As String)
            _ErrorDescription = value
        End Set
        Get
            Return _ErrorDescription
        End Get
    End Property

    ''' <summary>
    ''' Cleared after a load and after a successful save; while it is False, SaveSettings sends
    ''' nothing.
    ''' </summary>
    Protected mbIsChanged As Boolean
    Private msUserID As String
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


    Protected msTopic As String
    Protected msSettings As String
    ''' <summary>
    ''' Holds the text as last loaded or saved. A save is skipped when the newly built msSettings
    ''' equals it.
    ''' </summary>
    Protected msSettings_Old As String
    ''' <summary>
    ''' Must set msTopic and return 0. Any other value is returned by GetSettings or SaveSettings
    ''' without reaching the API.
    ''' </summary>
    Protected MustOverride Function mySetTopic() As Integer
    ''' <summary>
    ''' Returns 0 on success, or the code from mySetTopic or myGetSettings, with ErrorDescription
    ''' describing the failure.
    ''' </summary>
    Public Function GetSettings() As Integer
        On Error Resume Next
        ErrorDescription = ""
        Dim n1 As Integer = mySetTopic()
        If n1 = 0 Then
            n1 = myGetSettings()
        End If
        Return n1
    End Function
    ''' <summary>
    ''' Every field of a topic shares this one item key. mySaveSettingString and myDeleteSetting let
    ''' subclasses use other keys.
    ''' </summary>
    Private Const ITEMKEY_Settings As String = "Settings"
    Protected MustOverride Sub myParseSettings()

    Protected MustOverride Sub myCreateSettings()
    Public Function SaveSettings() As Integer
        On Error Resume Next
        ErrorDescription = ""
        Dim n1 As Integer = mySetTopic()
        If n1 = 0 Then
            n1 = mySaveSettings()
        End If
        Return n1
    End Function

    ''' <summary>
    ''' Called before each fetch, so a missing or blank stored value leaves these defaults in place.
    ''' </summary>
    Protected MustOverride Sub mySetDefaultSettings()
    ''' <summary>
    ''' Reads the settings of the user and topic from the API and parses them
    ''' </summary>
    Private Function myGetSettings() As Integer

        Dim nReturn As Integer
        Dim sError As String = ""
        Try
            ' The UserID must pass AccGuidHelper.IsValidGuid with format "B". Otherwise no request
            ' is made and -101 is returned.
            If AccGuidHelper.IsValidGuid(msUserID, "B") = False Then
                nReturn = -101
                sError = "Invalid UserID"
            End If

            If nReturn = 0 Then
                mySetDefaultSettings()

                Dim gir As New DorvaZa.HeaderSetting.GetItemRequest With {.aid = ApiCredentials.gApiAid, .sid = ApiCredentials.gApiSid, .tzid = TimeZoneInfo.Local.Id, .UserID = msUserID, .Topic = msTopic, .ItemKey = ITEMKEY_Settings}

                Dim giH As New OaApiClient.HeaderSetting.GetItem(ApiHttpClient.gApiHttpClient)

                If giH.DoAction(gir) <> 0 Then
                    sError = giH.HttpError.Message
                    nReturn = -101
                Else
                    Dim gio As DorvaZa.HeaderSetting.GetItemResult = giH.ResultObject
                    ' Denial together with NotFound is not reported as a denial; it goes on to the
                    ' HeaderSetting check like any other result.
                    If gio.PermissionDenied = True AndAlso gio.NotFound = False Then
                        sError = "Permission denied"
                        nReturn = -102
                    Else

                        If gio.HeaderSetting Is Nothing Then

                            sError = "HeaderSetting is null"
                            nReturn = -103
                        ElseIf String.IsNullOrWhiteSpace(gio.HeaderSetting.ItemValue) = False Then
                            msSettings = gio.HeaderSetting.ItemValue.Trim
                            myParseSettings()
                            msSettings_Old = msSettings

                        End If
                    End If
                End If
            End If
            ' Runs for every outcome except an exception, the -101 to -103 errors included.
            mbIsChanged = False
        Catch ex As Exception
            ' Any exception, including one thrown by a subclass override, is reported as -1501
            ' with the topic appended.
            nReturn = -1501
            sError = ex.ToString & " for topic " & msTopic
        Finally
            ErrorDescription = sError

        End Try
        Return nReturn
    End Function

    ''' <summary>
    ''' Saves the changed settings through the API
    ''' </summary>
    ''' <returns></returns>
    Private Function mySaveSettings() As Integer
        mySaveSettings = 0
        Dim nReturn As Integer
        Dim sError As String = ""

        Try
            ' Returning inside Try still runs Finally, which clears ErrorDescription.
            If mbIsChanged = False Then Return 0
            If AccGuidHelper.IsValidGuid(msUserID, "B") = False Then
                nReturn = -101
                sError = "Invalid UserID"
            End If
            ' The subclass rebuilds msSettings from its fields. The text is sent only if it
            ' differs from the baseline, so a change flag with no real change costs no API call.
            myCreateSettings()


            If nReturn = 0 AndAlso msSettings <> msSettings_Old Then

                nReturn = mySaveSettingString(ITEMKEY_Settings, msSettings)
                ' On failure the message is taken from ErrorDescription, which mySaveSettingString
                ' has just set.
                If nReturn = 0 Then msSettings_Old = msSettings Else sError = ErrorDescription
            End If


        Catch ex As Exception
            nReturn = -1501
            sError = ex.ToString & " for topic " & msTopic

        Finally

            ' The change flag stays set after a failure, so a later SaveSettings tries again.
            If nReturn = 0 Then mbIsChanged = False
            ErrorDescription = sError
        End Try
        Return nReturn
    End Function

    ''' <summary>
    ''' Saves one item under the current user and topic. Returns 0, -101 on an HTTP error, -102 when
    ''' denied, or -1501 on an exception, and overwrites ErrorDescription in every case.
    ''' </summary>
    Protected Function mySaveSettingString(ByVal sItemKey As String, ByVal sItemValue As String) As Integer
        Dim nReturn As Integer
        Dim sError As String = ""

        Try

            Dim hs1 As New DorvaZa.HeaderSetting.HeaderSettingItem With {.UserID = msUserID, .Topic = msTopic, .ItemKey = sItemKey, .ItemValue = sItemValue}
            Dim sr1 As New DorvaZa.HeaderSetting.SaveRequest With {.aid = ApiCredentials.gApiAid, .sid = ApiCredentials.gApiSid, .tzid = TimeZoneInfo.Local.Id, .HeaderSetting = hs1}
            Dim s1 As New OaApiClient.HeaderSetting.Save(ApiHttpClient.gApiHttpClient)
            If s1.DoAction(sr1) <> 0 Then
                sError = s1.HttpError.Message
                nReturn = -101


            ElseIf s1.ResultObject.PermissionDenied = True Then
                sError = "Permission denied"
                nReturn = -102


            End If


        Catch ex As Exception
            nReturn = -1501
            sError = ex.ToString & " for topic " & msTopic

        Finally


            ErrorDescription = sError
        End Try
        Return nReturn


    End Function
    ''' <summary>
    ''' Returns the same codes as mySaveSettingString. It neither checks the UserID nor changes
    ''' msSettings_Old.
    ''' </summary>
    Protected Function myDeleteSetting(ByVal sItemKey As String) As Integer
        Dim nReturn As Integer
        Dim sError As String = ""

        Try

            Dim di1 As New DorvaZa.HeaderSetting.DeleteRequest With {.aid = ApiCredentials.gApiAid, .sid = ApiCredentials.gApiSid, .tzid = TimeZoneInfo.Local.Id, .UserID = msUserID, .Topic = msTopic, .ItemKey = sItemKey}
            Dim dh1 As New OaApiClient.HeaderSetting.Delete(ApiHttpClient.gApiHttpClient)
            If dh1.DoAction(di1) <> 0 Then
                sError = dh1.HttpError.Message
                nReturn = -101


            ElseIf dh1.ResultObject.PermissionDenied = True Then
                sError = "Permission denied"
                nReturn = -102


            End If


        Catch ex As Exception
            nReturn = -1501
            sError = ex.ToString & " for topic " & msTopic

        Finally


            ErrorDescription = sError
        End Try
        Return nReturn


    End Function
    ''' <summary>
    ''' Pairs with myStrToBool so that flags are stored in the settings text as "1" or "0".
    ''' </summary>
    Protected Function myBoolToStr(ByVal b As Boolean) As String
        On Error Resume Next
        If b = True Then
            Return "1"
        Else
            Return "0"
        End If
    End Function
    Protected Function myStrToBool(ByVal s As String) As Boolean
        On Error Resume Next
        ' Val reads the leading number, so "1", "2" and "1x" give True, while "0", "" and "abc"
        ' give False.
        If Val(s) Then
            Return True
        End If
        Return False
    End Function
    Public Sub New()
        On Error Resume Next
        ErrorDescription = ""
        mbIsChanged = False
        msUserID = ""
        msTopic = ""
    End Sub
End Class
End Namespace
