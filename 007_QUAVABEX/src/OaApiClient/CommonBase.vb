' Holds the shared plumbing for the API wrappers. CommonBase keeps the error state (HttpError) and
' fills it from exceptions or server error bodies. Controllers lists the controller path segments.
' GenericBase serializes a request to JSON, posts it to UrlBase + controller + "/" + action, keeps
' the raw body and the deserialized result, and returns 0 on success, -201 for a non-success HTTP
' status and -202 for an exception. Callers check that code first, then read ResultObject or
' HttpError, both of which are reset at the start of each call.
Imports System.Net.Http.Headers
Imports DorvaZa
Imports Newtonsoft.Json
Imports System.Windows.Forms

Namespace OaApiClient
Public MustInherit Class CommonBase
    ''' <summary>
    ''' Read once for all wrappers, because CommonBase is not generic; the OA_API_URL environment
    ''' variable overrides the built-in default. The value must end with "/", since the controller
    ''' name is appended directly.
    ''' </summary>
    Protected Shared ReadOnly UrlBase As String = If(Environment.GetEnvironmentVariable("OA_API_URL"), "https://dapi2.service.example/")
    '------------------------------------------------------------------------------------------------------------------------
    '   RESULT PROPERTIES
    '------------------------------------------------------------------------------------------------------------------------
    Private mHttpError As ApiError
    ''' <summary>
    ''' The getter creates an empty ApiError whenever the field is Nothing, so callers and the
    ''' helpers below can read or set its members without a null check, even after ClearError or
    ''' after a deserialization that produced Nothing.
    ''' </summary>
    Public Property HttpError As ApiError
        Get
            If (mHttpError Is Nothing) Then mHttpError = New ApiError
            Return mHttpError
        End Get
        Set(value As ApiError)
            mHttpError = value
        End Set
    End Property


    '------------------------------------------------------------------------------------------------------------------------
    '   PROTECTED HELPER SUBROUTINES
    '------------------------------------------------------------------------------------------------------------------------
    Protected Sub ClearError()
        ' Drops the previous call's error; the next read of HttpError then yields a fresh, empty
        ' ApiError.
        mHttpError = Nothing
    End Sub

    ''' <summary>
    ''' Used for failures after a response arrived (for example a JSON conversion error). Message
    ''' becomes "&lt;method&gt; Failed", such as "DoAction Failed".
    ''' </summary>
    Protected Sub SetMethodFailedError(method As String, details As String)
        HttpError.UtcDate = DateTime.UtcNow()
        HttpError.Message = method & " Failed"
        HttpError.Details = details
    End Sub
    ''' <summary>
    ''' Used when the POST itself threw, so the message points the user at connectivity and the
    ''' exception text goes to Details.
    ''' </summary>
    Protected Sub SetPostFailedError(details As String)
        HttpError.UtcDate = DateTime.UtcNow()
        HttpError.Message = "The request could not be completed. Please check your internet connection."
        HttpError.Details = details
    End Sub

    ''' <summary>
    ''' Handle Std OaError return from the web api
    ''' </summary>
    Protected Sub ParseError(oaerror As String, Optional method As String = Nothing, Optional ByRef abort As Boolean = False)

        HttpError.UtcDate = DateTime.UtcNow()
        HttpError.Message = ""
        HttpError.Details = ""
        ' Reset first, so the caller's flag is True only when the body carries the abort prefix.
        abort = False

        ' An empty or whitespace body (for example an error status with no content) still yields a
        ' readable message.
        If String.IsNullOrWhiteSpace(oaerror) Then
            HttpError.Message = "Undefined Error"
        Else
            'Api or or NetHost returned standard API Error in JSON
            Dim sMessage As String = "ApiError:"
            Dim sAbort As String = "ApiAbortError:"
            ' The prefix test ignores case. The text after the 9-character prefix is trimmed and
            ' parsed as JSON, and it replaces the whole ApiError, so the UtcDate stamped above
            ' survives only if the JSON supplies one.
            If oaerror.StartsWith(sMessage, StringComparison.OrdinalIgnoreCase) Then
                oaerror = oaerror.Substring(sMessage.Length).Trim()
                HttpError = JsonConvert.DeserializeObject(Of ApiError)(oaerror)
            ElseIf oaerror.StartsWith(sAbort, StringComparison.OrdinalIgnoreCase) Then
                oaerror = oaerror.Substring(sAbort.Length).Trim()
                HttpError = JsonConvert.DeserializeObject(Of ApiError)(oaerror)
                abort = True
            Else
                ' Any other body, such as an HTML error page, is kept verbatim in Details under
                ' the generic user message.
                HttpError.Message = SystemErrorMessage()
                HttpError.Details = oaerror
            End If
        End If
        ' Prefixes the calling method. Trim drops the trailing newline when Details is empty, so
        ' method "DoAction" with empty details gives just "Method: DoAction".
        If Not String.IsNullOrWhiteSpace(method) Then
            HttpError.Details = ("Method: " & method & Environment.NewLine & HttpError.Details).Trim()
        End If
    End Sub
    ''' <summary>
    ''' Fixed multi-paragraph user message for error bodies that are not in the API's own format.
    ''' </summary>
    Protected Function SystemErrorMessage() As String
        Return "Sorry. There was a problem processing your request." & Environment.NewLine &
                Environment.NewLine &
               "The problem may be that you are not connected to the internet or the connection was temporarily lost." & Environment.NewLine &
                Environment.NewLine &
               "If that is not the problem, please send an email to our support team and we will investigate the problem." & Environment.NewLine &
               Environment.NewLine &
               "   support@service.example"
    End Function

End Class

''' <summary>
''' Each constant's value is the URL path segment used as UrlController, so editing a value
''' redirects every wrapper that uses it.
''' </summary>
Public NotInheritable Class Controllers
    Public Const AccMenu As String = "AccMenu"
    Public Const AutoBillService As String = "AutoBillService"
    Public Const AutoPaymentService As String = "AutoPaymentService"
    Public Const BackupAccount As String = "BackupAccount"
    Public Const BackupLog As String = "BackupLog"
    Public Const BackupSession As String = "BackupSession"
    Public Const BadEmailBounce As String = "BadEmailBounce"
    Public Const BigHeader As String = "BigHeader"
    Public Const CalCat As String = "CalCat"
    Public Const CalColorDate As String = "CalColorDate"
    Public Const CalDayColor As String = "CalDayColor"
    Public Const CalEdit As String = "CalEdit"
    Public Const CalItemAppt As String = "CalItemAppt"
    Public Const CalItemTask As String = "CalItemTask"
    Public Const CalRepeat As String = "CalRepeat"
    Public Const CalView As String = "CalView"
    Public Const Cat As String = "Cat"
    Public Const CatCache As String = "CatCache"
    Public Const CatLinks As String = "CatLinks"
    Public Const Contact As String = "Contact"
    Public Const ContactAccess As String = "ContactAccess"
    Public Const ContactData As String = "ContactData"
    Public Const ContactDocLink As String = "ContactDocLink"
    Public Const ContactDup As String = "ContactDup"
    Public Const ContactExport As String = "ContactExport"
    Public Const ContactFolderLinks As String = "ContactFolderLinks"
    Public Const ContactImport As String = "ContactImport"
    Public Const ContactLink As String = "ContactLink"
    Public Const ContactLog As String = "ContactLog"
    Public Const ContactNotation As String = "ContactNotation"
    Public Const ContactReferralLink As String = "ContactReferralLink"
    Public Const ContactSentEmail As String = "ContactSentEmail"
    Public Const ContactWebsiteLink As String = "ContactWebsiteLink"
    Public Const DashboardHtml As String = "DashboardHtml"
    Public Const DataSheet As String = "DataSheet"
    Public Const EBounce As String = "EBounce"
    Public Const ECampaign As String = "ECampaign"
    Public Const ECampaignGroup As String = "ECampaignGroup"
    Public Const EEditor As String = "EEditor"
    Public Const EEmailMergeDoc As String = "EEmailMergeDoc"
    Public Const EmailBlockSocial As String = "EmailBlockSocial"
    Public Const EmailCloseParam As String = "EmailCloseParam"
    Public Const EmailColor As String = "EmailColor"
    Public Const EmailImageFile As String = "EmailImageFile"
    Public Const EmailMarketing As String = "EmailMarketing"
    Public Const EmailPageParam As String = "EmailPageParam"
    Public Const EmailService As String = "EmailService"
    Public Const EmailSession As String = "EmailSession"
    Public Const EmailTempDoc As String = "EmailTempDoc"
    Public Const EmailTemplate As String = "EmailTemplate"
    Public Const EOutboxGroup As String = "EOutboxGroup"
    Public Const EScore As String = "EScore"
    Public Const ESendCampaign As String = "ESendCampaign"
    Public Const ESingleEmail As String = "ESingleEmail"
    Public Const EVerifiedEmail As String = "EVerifiedEmail"
    Public Const EwebSession As String = "EwebSession"
    Public Const EWebsite As String = "EWebsite"
    Public Const Execute As String = "Execute"
    Public Const FieldList As String = "FieldList"
    Public Const FieldPanel As String = "FieldPanel"
    Public Const Fields As String = "Fields"
    Public Const Folder As String = "Folder"
    Public Const FolderCache As String = "FolderCache"
    Public Const FolderLinks As String = "FolderLinks"
    Public Const HeaderSetting As String = "HeaderSetting"
    Public Const ItemList As String = "ItemList"
    Public Const ImportFolder As String = "ImportFolder"
    Public Const ImportFormat As String = "ImportFormat"
    Public Const ListItems As String = "ListItems"
    Public Const ListLinks As String = "ListLinks"
    Public Const Lists As String = "Lists"
    Public Const Log As String = "Log"
    Public Const Map As String = "Map"
    'DISABLE OUTLOOK CODE START
    Public Const MsoAppt As String = "MsoAppt"
    Public Const MsoClientAppt As String = "MsoClientAppt"
    Public Const MsoClientContact As String = "MsoClientContact"
    Public Const MsoClientTask As String = "MsoClientTask"
    Public Const MsoContact As String = "MsoContact"
    Public Const MsoDup As String = "MsoDup"
    Public Const MsoLog As String = "MsoLog"
    Public Const MsoSettings As String = "MsoSettings"
    Public Const MsoSync As String = "MsoSync"
    Public Const MsoTask As String = "MsoTask"
    'DISABLE OUTLOOK CODE END
    Public Const Options As String = "Options"
    Public Const OrderForm As String = "OrderForm"
    Public Const PBSearch As String = "PBSearch"
    Public Const PBSearchSQL As String = "PBSearchSQL"
    Public Const Pipeline As String = "Pipeline"
    Public Const PrintDef As String = "PrintDef"
    Public Const Rights As String = "Rights"
    Public Const Session As String = "Session"
    Public Const UserName As String = "UserName"
    Public Const UserTemp As String = "UserTemp"
    Public Const Zipcode As String = "Zipcode"

End Class
''' <summary>
''' Base class for all the calls to the API
''' </summary>
Public MustInherit Class GenericBase(Of tRequest As {New, ApiRequest}, tResult As {New, Class})
    Inherits CommonBase
    '------------------------------------------------------------------------------------------------------------------------
    '   INITIALIZE OBJECTS
    '------------------------------------------------------------------------------------------------------------------------
    Private mClient As System.Net.Http.HttpClient

    ''' <summary>
    ''' Keeps the caller's HttpClient without disposing it, so one client can be shared by many
    ''' wrappers and its lifetime stays with the caller.
    ''' </summary>
    Public Sub New(client As System.Net.Http.HttpClient)
        mClient = client
    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    '   PROTECTED HELPER METHODS
    '------------------------------------------------------------------------------------------------------------------------
    Protected Property DoNotConvertToResultObject As Boolean

    ''' <summary>
    ''' Holds the response body on both success and failure, so it is available for logging even
    ''' when ResultObject stays Nothing.
    ''' </summary>
    Public Property ResultRaw As String
    ''' <summary>
    ''' Set only on a success status when conversion is enabled and the body is non-empty; otherwise
    ''' it is Nothing after the call.
    ''' </summary>
    Public Property ResultObject As tResult
    '------------------------------------------------------------------------------------------------------------------------
    '   PUBLIC ACTIONS
    '------------------------------------------------------------------------------------------------------------------------
    Public MustOverride ReadOnly Property UrlController As String
    Public MustOverride ReadOnly Property UrlAction As String

    ''' <summary>
    ''' Blocking variant: it waits on each task with .Result. It returns 0 when neither failure path
    ''' assigns the function name, -201 on a non-success status and -202 on any exception.
    ''' </summary>
    Public Overridable Function DoAction(req As tRequest) As Int32
        ' Tells the Catch block whether the exception came from the POST itself or from the work
        ' after the response arrived.
        Dim bCouldNotConnect As Boolean
        Try
            'Clear Result data
            Me.ResultObject = Nothing
            Me.ResultRaw = ""
            Me.ClearError()

            'Build URL
            Dim url As String = $"{UrlBase}{UrlController}/{UrlAction}"

            'convert request to json
            Dim options As JsonSerializerSettings = New JsonSerializerSettings() With {
                .NullValueHandling = NullValueHandling.Ignore,
                .Formatting = Formatting.None
            }
            ' Null properties are left out of the JSON and no indentation is added, so the server
            ' sees only the fields the caller set.
            Dim sReq As String = JsonConvert.SerializeObject(req, options)
            Dim cCommand As New System.Net.Http.StringContent(sReq)

            Dim bAbort As Boolean = False

            'post the json
            bCouldNotConnect = True
            Using rm = mClient.PostAsync(url, cCommand).Result
                ' Reached only when PostAsync returned a response, so later exceptions, such as
                ' bad JSON, are reported as method failures rather than connection failures.
                bCouldNotConnect = False    'No Exception if here
                ' The body is read before the status check, so ParseError has the server's error
                ' text to work with.
                Me.ResultRaw = rm.Content.ReadAsStringAsync().Result

                'Convert to result Object
                If (rm.IsSuccessStatusCode) Then
                    ' A success status with an empty body still returns 0 but leaves ResultObject
                    ' Nothing.
                    If Not Me.DoNotConvertToResultObject AndAlso Not String.IsNullOrEmpty(Me.ResultRaw) Then
                        Me.ResultObject = JsonConvert.DeserializeObject(Of tResult)(Me.ResultRaw)
                    End If
                Else
                    ' GetCurrentMethod().Name evaluates to "DoAction" here. bAbort comes back True
                    ' only for an ApiAbortError body.
                    Me.ParseError(Me.ResultRaw, System.Reflection.MethodInfo.GetCurrentMethod().Name, bAbort)
                    DoAction = -201
                End If
            End Using
            ' Runs after the Using block has disposed the response. The VB End statement
            ' terminates the whole application at once, so this call never returns.
            If bAbort Then
                End  'Just said End because we can close here
            End If

        Catch ex As Exception
            ' Covers serialization, network and deserialization exceptions alike; the flag chooses
            ' which message the user sees.
            DoAction = -202
            If bCouldNotConnect Then
                Me.SetPostFailedError(ex.ToString)
            Else
                Me.SetMethodFailedError(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex.ToString)
            End If
        End Try
    End Function
    ''' <summary>
    ''' Awaited counterpart of DoAction with the same return codes and result handling. It does not
    ''' pass an abort flag to ParseError, so an ApiAbortError body is reported like an ordinary API
    ''' error and never ends the process.
    ''' </summary>
    Public Overridable Async Function DoActionAsync(req As tRequest) As Task(Of Int32)
        Dim bCouldNotConnect As Boolean
        ' Starts at 0 so a successful call returns 0 without an explicit assignment.
        Dim iResult As Int32 = 0
        Try
            'Clear Result data
            Me.ResultObject = Nothing
            Me.ResultRaw = ""
            Me.ClearError()

            'Build URL
            Dim url As String = $"{UrlBase}{UrlController}/{UrlAction}"

            'convert request to json
            Dim options As JsonSerializerSettings = New JsonSerializerSettings() With {
                .NullValueHandling = NullValueHandling.Ignore,
                .Formatting = Formatting.None
            }
            Dim sReq As String = JsonConvert.SerializeObject(req, options)
            Dim cCommand As New System.Net.Http.StringContent(sReq)

            'post the json
            bCouldNotConnect = True
            Using rm = Await mClient.PostAsync(url, cCommand)
                bCouldNotConnect = False
                Me.ResultRaw = Await rm.Content.ReadAsStringAsync()

                'Convert to result Object
                If (rm.IsSuccessStatusCode) Then
                    If Not Me.DoNotConvertToResultObject AndAlso Not String.IsNullOrEmpty(Me.ResultRaw) Then
                        Me.ResultObject = JsonConvert.DeserializeObject(Of tResult)(Me.ResultRaw)
                    End If
                Else
                    ' NameOf gives "DoActionAsync", which ParseError places at the top of Details.
                    Me.ParseError(Me.ResultRaw, NameOf(DoActionAsync))
                    iResult = -201
                End If
            End Using

        Catch ex As Exception
            iResult = -202
            If bCouldNotConnect Then
                Me.SetPostFailedError(ex.ToString)
            Else
                Me.SetMethodFailedError(NameOf(DoActionAsync), ex.ToString)
            End If
        End Try
        Return iResult
    End Function

End Class
End Namespace
