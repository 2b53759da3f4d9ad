' Shared base for the header and data helpers. It holds the export settings and the custom-field
' selection and turns them into the options object sent to the API. It also supplies the per-field
' formatters for the AccText, CSV and tab-separated outputs. Subclasses set OutputList, OutputData
' and ErrorDescription as the results of their own API call.
Namespace QUAVABEX
Public Class ApiExportContactBase
    Private _ErrorDescription As String
    Public Property ErrorDescription As String
        Get
            Return _ErrorDescription
        End Get
        Set(ByVal value As String)
            _ErrorDescription = value
        End Set
    End Property

    Private _OutputList As List(Of String)
    Public Property OutputList As List(Of String)
        Get
            Return _OutputList
        End Get
        Set(value As List(Of String))
            _OutputList = value
        End Set
    End Property

    Private _OutputData As String
    Public Property OutputData As String
        Get
            Return _OutputData
        End Get
        Set(value As String)
            _OutputData = value
        End Set
    End Property

    Dim _Settings As DorvaZa.Options.ContactExportSettings
    Public Property Settings As DorvaZa.Options.ContactExportSettings
        Get
            Return _Settings
        End Get
        Set(value As DorvaZa.Options.ContactExportSettings)
            _Settings = value
        End Set
    End Property

    Dim _ExportCustomFields As DorvaZa.ListItems.ListItemsEx
    Public Property ExportCustomFields As DorvaZa.ListItems.ListItemsEx
        Get
            Return _ExportCustomFields
        End Get
        Set(value As DorvaZa.ListItems.ListItemsEx)
            _ExportCustomFields = value
        End Set
    End Property

    ''' <summary>
    ''' Copies each settings flag field by field into a new options object. Settings must not be
    ''' Nothing, because it is read without a check; both callers test it first. When
    ''' ExportCustomFields or its Selection is Nothing, CustomFieldIDs stays Nothing. Otherwise it
    ''' refers to the same list instance as Selection.
    ''' </summary>
    Protected Function CopyOptions() As DorvaZa.ContactExport.ContactExportOptions
        '
        ' Custom fields
        '
        Dim oCustomFieldIDs As List(Of String) = Nothing
        If (Not ExportCustomFields?.Selection Is Nothing) Then
            oCustomFieldIDs = ExportCustomFields.Selection
        End If

        Return New DorvaZa.ContactExport.ContactExportOptions() With {
                .EntryID = Settings.EntryID,
                .NameTitle = Settings.NameTitle,
                .NameFirst = Settings.NameFirst,
                .NameMiddle = Settings.NameMiddle,
                .NameLast = Settings.NameLast,
                .NamePost = Settings.NamePost,
                .NameNick = Settings.NameNick,
                .NameCompany = Settings.NameCompany,
                .NameFirstLast = Settings.NameFirstLast,
                .NameLastFirst = Settings.NameLastFirst,
                .NameFull = Settings.NameFull,
                .AddressType = Settings.AddressType,
                .AddressPosition = Settings.AddressPosition,
                .AddressCompany = Settings.AddressCompany,
                .AddressDept = Settings.AddressDept,
                .AddressStreetA = Settings.AddressStreetA,
                .AddressStreetB = Settings.AddressStreetB,
                .AddressStreetAB = Settings.AddressStreetAB,
                .AddressCSZ = Settings.AddressCSZ,
                .AddressCity = Settings.AddressCity,
                .AddressState = Settings.AddressState,
                .AddressZip = Settings.AddressZip,
                .AddressCountry = Settings.AddressCountry,
                .AddressCounty = Settings.AddressCounty,
                .AddressConvertStateTo2Letters = Settings.AddressConvertStateTo2Letters,
                .PublicNotes = Settings.PublicNotes,
                .PrivateNotes = Settings.PrivateNotes,
                .AddressCount = Settings.AddressCount,
                .PhoneCount = Settings.PhoneCount,
                .EmailCount = Settings.EmailCount,
                .WebCount = Settings.WebCount,
                .CategoryCount = Settings.CategoryCount,
                .CustomFieldIDs = oCustomFieldIDs
            }

    End Function


    ''' <summary>
    ''' Ends each field with char 2 as its terminator. A blank or whitespace-only value becomes the
    ''' terminator alone, so "  " is written as just char 2, while "Ann" becomes "Ann" followed by
    ''' char 2.
    ''' </summary>
    Protected Function QuoteAccText(sValue As String) As String
        Dim sPrefix As String
        If (String.IsNullOrWhiteSpace(sValue)) Then
            sPrefix = CStr(Convert.ToChar(2))
        Else
            sPrefix = sValue & CStr(Convert.ToChar(2))
        End If

        Return sPrefix
    End Function

    ''' <summary>
    ''' Wraps the value in double quotes and doubles any embedded quote. It adds a comma unless this
    ''' is the last field. For example, He said "hi" becomes "He said ""hi""", and a blank value
    ''' becomes "", so empty columns keep their place.
    ''' </summary>
    Protected Function QuoteCSV(sValue As String, lastone As Boolean) As String
        Dim sQuote As String = """"
        Dim sComma As String = ","
        If (lastone) Then
            sComma = ""
        End If

        If (String.IsNullOrWhiteSpace(sValue)) Then
            Return sQuote & sQuote & sComma
        Else
            If sValue.Contains(sQuote) Then
                Return sQuote & sValue.Replace(sQuote, sQuote & sQuote) & sQuote & sComma
            Else
                Return sQuote & sValue & sQuote & sComma
            End If
        End If
    End Function

    ''' <summary>
    ''' Writes the value unquoted, followed by a tab unless it is the last field. A blank value
    ''' still emits its tab, so the column count stays the same.
    ''' </summary>
    Protected Function QuoteTab(sValue As String, lastone As Boolean) As String
        Dim sDelim As String = vbTab
        If (lastone) Then sDelim = ""

        If (String.IsNullOrWhiteSpace(sValue)) Then
            Return sDelim
        Else
            Return sValue & sDelim
        End If
    End Function

End Class
End Namespace
