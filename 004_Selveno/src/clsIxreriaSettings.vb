' Stores named string settings per script file as a list that round-trips through XML
' serialization into an application setting. IxreriaSetting holds one entry keyed by script file
' and setting name. IxreriaSettings is the list: Add appends entries, FindSetting looks one up by
' key, SaveSettings writes the whole list and GetSettings rebuilds a new list from it. Add does
' not check for an existing key, so the same key can appear twice and FindSetting then returns the
' earliest.
Option Explicit On
Imports System.IO
Imports System.Xml.Serialization

Public Class IxreriaSetting

    Public Property ScriptFile As String
    Public Property SettingName As String
    Public Property Value As String

    ''' <summary>
    ''' XmlSerializer needs this parameterless constructor to rebuild entries, and starting each
    ''' property as an empty string rather than Nothing lets IsMatch call Equals on them.
    ''' </summary>
    Public Sub New()
        ScriptFile = ""
        SettingName = ""
        Value = ""
    End Sub
    Public Sub New(ByVal NewScriptFile As String, NewSettingName As String, NewValue As String)
        ScriptFile = NewScriptFile
        SettingName = NewSettingName
        Value = NewValue
    End Sub

    Public Function IsMatch(ByVal sScriptFile As String, ByVal sSettingName As String) As Boolean
        IsMatch = False
        Try
            ' Both key parts must match, ignoring case under the current culture, so "Main.vbs"
            ' with "Width" matches "MAIN.VBS" with "width".
            If ScriptFile.Equals(sScriptFile, StringComparison.CurrentCultureIgnoreCase) AndAlso SettingName.Equals(sSettingName, StringComparison.CurrentCultureIgnoreCase) Then
                IsMatch = True
            End If
        Catch ex As Exception
        End Try
    End Function

End Class

''' <summary>
''' The whole list is kept as one XML string in My.Settings.IxreriaScriptSettings.
''' </summary>
Public Class IxreriaSettings
    Inherits List(Of IxreriaSetting)

    Public Sub New()
    End Sub

    Public Sub SaveSettings()
        Try
            Dim serializer As XmlSerializer
            Dim stringWriter As StringWriter
            Dim theSettings As String

            serializer = New XmlSerializer(GetType(IxreriaSettings))
            stringWriter = New StringWriter()
            serializer.Serialize(stringWriter, Me)
            theSettings = stringWriter.ToString()
            My.Settings.IxreriaScriptSettings = theSettings
            stringWriter.Close()
        Catch ex As Exception
        End Try
    End Sub

    Public Shared Sub GetSettings(ByRef settings As IxreriaSettings)
        Try
            ' Clearing the caller's variable first means that if the stored string is empty or
            ' cannot be deserialized, the caller gets Nothing rather than keeping its old list.
            settings = Nothing

            Dim theSettings As String
            theSettings = My.Settings.IxreriaScriptSettings

            Dim serializer As XmlSerializer
            serializer = New XmlSerializer(GetType(IxreriaSettings))

            Dim stringReader As StringReader
            stringReader = New StringReader(theSettings)
            settings = CType(serializer.Deserialize(stringReader), IxreriaSettings)
            stringReader.Close()
        Catch ex As Exception
        End Try
    End Sub

    Public Function FindSetting(ByVal sScriptFile As String, ByVal sSettingName As String) As IxreriaSetting
        FindSetting = Nothing
        Try
            ' Stops at the first matching entry in list order; if none matches, the result stays
            ' Nothing.
            For Each Setting As IxreriaSetting In Me
                If Setting.IsMatch(sScriptFile, sSettingName) Then
                    FindSetting = Setting
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try
    End Function

    Public Overloads Sub Add(ByVal ScriptFile As String, ByVal SettingName As String, ByVal Value As String)
        MyBase.Add(New IxreriaSetting(ScriptFile, SettingName, Value))
    End Sub

End Class
