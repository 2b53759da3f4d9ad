' Posts a request object as compact JSON to the service and keeps both the raw reply and, on
' success, a deserialized result. Derived classes supply only the controller and action names that
' complete the URL, and the caller supplies the HttpClient to send through. DoAction and
' DoActionAsync share one flow: reset the result and error state, serialize, post, read the body,
' then either deserialize it or hand it to ParseError. The returned code is 0 on success, -201 for
' a non-success status and -202 for an exception. Results are kept in instance properties, so each
' call overwrites the previous one.
Imports System.Net.Http
Imports System.Runtime.CompilerServices
Imports DorvaZa
Imports System.Reflection
Imports System.Threading.Tasks
Imports Newtonsoft.Json

Namespace OaApiClient
Public MustInherit Class GenericBase(Of tRequest As {New, ApiRequest}, tResult As {New, Class})
    Inherits CommonBase

    Public MustOverride ReadOnly Property UrlController As String
    Public MustOverride ReadOnly Property UrlAction As String

    Public Sub New(client As HttpClient)
        Me.mClient = client
    End Sub
    Private mClient As HttpClient

    ''' <summary>
    ''' When a derived class sets this, ResultRaw is still filled but ResultObject stays Nothing.
    ''' </summary>
    Protected Property DoNotConvertToResultObject As Boolean
    Public Property ResultRaw As String
    Public Property ResultObject As tResult

    ''' <summary>
    ''' NoInlining keeps GetCurrentMethod reporting this method's own name in the error details.
    ''' </summary>
    <MethodImpl(MethodImplOptions.NoInlining Or MethodImplOptions.NoOptimization)>
    Public Overridable Function DoAction(req As tRequest) As Integer
        Dim iResult As Integer
        Dim bPostFailure As Boolean
        Try
            Me.ResultObject = Nothing
            Me.ResultRaw = ""
            Me.ClearError()
            ' With base 'B/', controller 'C' and action 'A', this gives 'B/C/A'.
            Dim url As String = String.Format("{0}{1}/{2}", UrlBase, UrlController, UrlAction)

            Dim oSettings As JsonSerializerSettings = New JsonSerializerSettings()
            ' Null properties are left out of the body instead of being sent as null.
            oSettings.NullValueHandling = NullValueHandling.Ignore
            oSettings.Formatting = Formatting.None
            Dim data As String = JsonConvert.SerializeObject(req, oSettings)
            Dim content As StringContent = New StringContent(data)

            Dim abort As Boolean = False
            ' Set before the post so that an exception from PostAsync, which surfaces through
            ' Result, is reported as a connection failure. It is cleared once a response exists.
            bPostFailure = True
            Using response As HttpResponseMessage = mClient.PostAsync(url, content).Result
                bPostFailure = False
                Me.ResultRaw = response.Content.ReadAsStringAsync().Result
                If response.IsSuccessStatusCode = True Then
                    ' An empty success body leaves ResultObject as Nothing while the code stays 0.
                    If (Me.DoNotConvertToResultObject = False) AndAlso (String.IsNullOrEmpty(Me.ResultRaw) = False) Then
                        Me.ResultObject = JsonConvert.DeserializeObject(Of tResult)(Me.ResultRaw)
                    End If
                Else
                    Me.ParseError(Me.ResultRaw, MethodBase.GetCurrentMethod().Name, abort)
                    iResult = -201
                End If
            End Using
            ' End terminates the whole process when the error body carried the ApiAbortError
            ' prefix. It runs only after the response has been disposed.
            If abort = True Then End
        Catch ex As Exception
            iResult = -202
            If bPostFailure = True Then
                Me.SetPostFailedError(ex.ToString)
            Else
                Me.SetMethodFailedError(MethodBase.GetCurrentMethod().Name, ex.ToString)
            End If
        End Try
        Return iResult
    End Function

    Public Overridable Async Function DoActionAsync(req As tRequest) As Task(Of Integer)
        Dim iResult As Integer
        Dim bPostFailure As Boolean
        Try
            Me.ResultObject = Nothing
            Me.ResultRaw = ""
            Me.ClearError()
            Dim url As String = String.Format("{0}{1}/{2}", UrlBase, UrlController, UrlAction)

            Dim oSettings As JsonSerializerSettings = New JsonSerializerSettings()
            oSettings.NullValueHandling = NullValueHandling.Ignore
            oSettings.Formatting = Formatting.None
            Dim data As String = JsonConvert.SerializeObject(req, oSettings)
            Dim content As StringContent = New StringContent(data)

            bPostFailure = True
            Using response As HttpResponseMessage = Await mClient.PostAsync(url, content)
                bPostFailure = False
                Me.ResultRaw = Await response.Content.ReadAsStringAsync()
                If response.IsSuccessStatusCode = True Then
                    If (Me.DoNotConvertToResultObject = False) AndAlso (String.IsNullOrEmpty(Me.ResultRaw) = False) Then
                        Me.ResultObject = JsonConvert.DeserializeObject(Of tResult)(Me.ResultRaw)
                    End If
                Else
                    ' No abort flag is passed here, so an ApiAbortError body is recorded but the
                    ' process keeps running.
                    Me.ParseError(Me.ResultRaw, "DoActionAsync")
                    iResult = -201
                End If
            End Using
        Catch ex As Exception
            iResult = -202
            If bPostFailure = True Then
                Me.SetPostFailedError(ex.ToString)
            Else
                Me.SetMethodFailedError("DoActionAsync", ex.ToString)
            End If
        End Try
        Return iResult
    End Function

End Class
End Namespace
