' Loads the calendar print definitions visible to the current API user into a list of
' PrintDefCalFormat objects, and derives the distinct category names from that list. GetFormats
' must run first, because GetLoadedCategories only reads whatever Formats currently holds. Status
' codes match PrintDefCalFormat: 0 for success, -101 for a failed call, -102 for permission denied
' and -1501 for an exception, with ErrorDescription explaining the last call.
#Region "Option Statements"
#End Region

#Region "Imports"

#End Region

Namespace QUAVABEX
Public Class PrintDefCalFormats

#Region "Constants"

#End Region

#Region "Member Variables"
#End Region

#Region "Constructor / Destructor"

    'Constructor
    Public Sub New()
    End Sub

#End Region

#Region "Shared Methods"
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

    ''' <summary>
    ''' Nothing until GetFormats succeeds; each successful load replaces the whole list rather than
    ''' merging into it.
    ''' </summary>
    Private _Formats As List(Of PrintDefCalFormat)
    Public Property Formats() As List(Of PrintDefCalFormat)
        Get
            Return _Formats
        End Get
        Set(ByVal Value As List(Of PrintDefCalFormat))
            _Formats = Value
        End Set
    End Property

#End Region

#Region "Methods"

    Public Function GetFormats(Optional bIncludeDeleted As Boolean = False) As Integer
        Dim iReturn As Integer
        Dim strErrorDescription As String

        strErrorDescription = ""

        Try
            ' Cleared up front and set again in Finally, so it only ever reflects this call.
            ErrorDescription = ""

            'Set Request object
            Dim ApiRequestGetList As New DorvaZa.PrintDef.GetListRequest

            'Fill base properties
            ApiRequestGetList.aid = ApiCredentials.gApiAid
            ApiRequestGetList.sid = ApiCredentials.gApiSid
            ApiRequestGetList.tzid = TimeZoneInfo.Local.Id

            'Fill specific properties
            ApiRequestGetList.OwnerUid = ApiCredentials.gApiUid
            ApiRequestGetList.PrintType = DorvaZa.Constants.PrintDefFormat.PrintType_Enum.Calendar
            ApiRequestGetList.IncludeUnowned = True
            ApiRequestGetList.IncludeDeleted = bIncludeDeleted

            Dim Request As DorvaZa.PrintDef.GetListRequest = ApiRequestGetList
            Dim OaApiGetList As New OaApiClient.PrintDef.GetList(ApiHttpClient.gApiHttpClient)
            Dim ApiGetList As OaApiClient.PrintDef.GetList = OaApiGetList
            Dim iResult As Integer = ApiGetList.DoAction(Request)
            If iResult Then
                'Error calling API
                strErrorDescription = ApiGetList.HttpError.Message
                iReturn = -101
            Else
                Dim GetListResult As DorvaZa.PrintDef.GetListResult = ApiGetList.ResultObject
                If GetListResult.PermissionDenied Then
                    strErrorDescription = "Permission denied"
                    iReturn = -102
                Else
                    ' A new list is created even when the server returns no items, so a successful
                    ' empty load gives an empty list rather than Nothing; a failed call keeps the
                    ' previous list.
                    Formats = New List(Of PrintDefCalFormat)

                    ' PrintDefs may be Nothing; the null-conditional comparison then yields
                    ' Nothing, which If treats as False, so the loop is skipped.
                    If GetListResult.PrintDefs?.Count > 0 Then
                        For Each PrintDefItem As DorvaZa.PrintDef.PrintDefItem In GetListResult.PrintDefs
                            Dim PrintDefCalFormat As New PrintDefCalFormat

                            PrintDefCalFormat.PrintID = PrintDefItem.PrintID 'Not SettingsID
                            PrintDefCalFormat.IsDeleted = PrintDefItem.IsDeleted
                            PrintDefCalFormat.OwnerUid = PrintDefItem.OwnerUid
                            PrintDefCalFormat.CategoryName = PrintDefItem.CategoryName
                            PrintDefCalFormat.FormatName = PrintDefItem.FormatName

                            ' Fills the format-specific values from the stored settings payload
                            ' after the base fields are set.
                            PrintDefCalFormat.ConvertFromSettings(PrintDefItem.Settings)

                            Formats.Add(PrintDefCalFormat)
                        Next
                    End If
                End If
            End If

        Catch ex As Exception
            iReturn = -1501
            strErrorDescription = ex.ToString
        Finally
            ErrorDescription = strErrorDescription
        End Try

        Return iReturn
    End Function

    ''' <summary>
    ''' Returns category names in the order they first appear, matched case-insensitively so the
    ''' first spelling wins: categories Work, work, Home give Work and Home. Deleted formats count
    ''' only when bIncludeDeleted is True, and an unloaded Formats gives an empty list.
    ''' </summary>
    Public Function GetLoadedCategories(Optional bIncludeDeleted As Boolean = False) As List(Of String)
        Dim ListReturn As New List(Of String)

        If Formats IsNot Nothing Then
            For Each LetterFormat In _Formats
                If bIncludeDeleted OrElse LetterFormat.IsDeleted = False Then
                    ' Find returns Nothing when no collected name matches, which marks this name
                    ' as new.
                    If ListReturn.Find(Function(p) p.Equals(LetterFormat.CategoryName, StringComparison.OrdinalIgnoreCase)) Is Nothing Then
                        ListReturn.Add(LetterFormat.CategoryName)
                    End If
                End If
            Next
        End If

        Return ListReturn
    End Function

#End Region

End Class
End Namespace
