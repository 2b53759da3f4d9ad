Namespace QUAVABEX
''' <summary>
''' Holds the fields that identify a saved print format record. Derived classes supply PrintType and
''' the settings text, and the three service methods below send them.
''' </summary>
Public MustInherit Class PrintDefFormatBase
    ''' <summary>
    ''' Written in the Finally block of each service method, so after any of those calls it
    ''' describes that call only.
    ''' </summary>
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
    ''' A format is read-only only when OwnerUid equals this exact GUID text, braces included. The
    ''' empty OwnerUid set by ClearValuesBase does not count as read-only.
    ''' </summary>
    Public ReadOnly Property IsReadOnly() As Boolean
        Get
            Return _OwnerUid = "{00000000-0000-0000-0000-000000000000}"
        End Get
    End Property

    ' User Props
    Private _PrintID As String
    Public Property PrintID() As String
        Get
            Return _PrintID
        End Get
        Set(ByVal Value As String)
            _PrintID = Value
        End Set
    End Property

    Private _IsDeleted As Boolean
    Public Property IsDeleted() As Boolean
        Get
            Return _IsDeleted
        End Get
        Set(ByVal Value As Boolean)
            _IsDeleted = Value
        End Set
    End Property

    Private _OwnerUid As String
    Public Property OwnerUid() As String
        Get
            Return _OwnerUid
        End Get
        Set(ByVal Value As String)
            _OwnerUid = Value
        End Set
    End Property

    Private _CategoryName As String
    Public Property CategoryName() As String
        Get
            Return _CategoryName
        End Get
        Set(ByVal Value As String)
            _CategoryName = Value
        End Set
    End Property

    Private _FormatName As String
    Public Property FormatName() As String
        Get
            Return _FormatName
        End Get
        Set(ByVal Value As String)
            _FormatName = Value
        End Set
    End Property

    ''' <summary>
    ''' Leaves every string field empty rather than Nothing, and IsDeleted keeps its default of
    ''' False.
    ''' </summary>
    Public Sub New()
        ClearValuesBase()
        Me.ErrorDescription = ""
    End Sub

    ''' <summary>
    ''' Resets only the four identifying strings. IsDeleted and ErrorDescription keep their values.
    ''' </summary>
    Protected Sub ClearValuesBase()
        On Error Resume Next

        _PrintID = ""
        _OwnerUid = ""
        _CategoryName = ""
        _FormatName = ""
    End Sub

    ''' <summary>
    ''' Copies the four identifying fields onto objDest through its properties. IsDeleted,
    ''' ErrorDescription and the settings text are not copied here.
    ''' </summary>
    Protected Sub CopyBase(objDest As PrintDefFormatBase)
        On Error Resume Next
        With objDest
            .PrintID = _PrintID
            .OwnerUid = _OwnerUid
            .CategoryName = _CategoryName
            .FormatName = _FormatName
        End With
    End Sub

    ''' <summary>
    ''' The print type a format's records are saved and listed under (0 phone book, 2 labels), and
    ''' its settings text, which each layout writes and reads.
    ''' </summary>
    Public MustOverride ReadOnly Property PrintType() As Integer
    Protected MustOverride Function GetSettings() As String
    Public MustOverride Function SetSettings(ByVal sSettings As String) As Integer

    ''' <summary>
    ''' Deletes the saved record with this PrintID. Returns 0 on success, -101 when the request
    ''' fails, -102 when permission is denied and -1501 on an exception. The reason goes to
    ''' ErrorDescription, which is cleared on success.
    ''' </summary>
    Public Function DeleteByPrintID() As Integer
        ' Starts at 0, and only the failure branches change it. A reply with no transport error
        ' and no denied permission therefore returns 0.
        Dim iReturn As Integer
        Dim sUserError As String = ""
        Try
            ' Each request carries gApiAid, gApiSid and the local time zone id, as the Add and
            ' Update requests below also do.
            Dim rqHand As New DorvaZa.PrintDef.DeleteRequest
            rqHand.aid = ApiCredentials.gApiAid
            rqHand.sid = ApiCredentials.gApiSid
            rqHand.tzid = TimeZoneInfo.Local.Id
            rqHand.PrintID = PrintID
            Dim cHand As New OaApiClient.PrintDef.Delete(ApiHttpClient.gApiHttpClient)
            ' A nonzero DoAction result is treated as a failed request, and its message is read
            ' from HttpError.
            Dim iReply As Integer = cHand.DoAction(rqHand)
            If (iReply <> 0) Then
                sUserError = cHand.HttpError.Message
                iReturn = -101
            Else
                Dim resB As DorvaZa.PrintDef.DeleteResult = cHand.ResultObject

                ' A successful reply can still refuse the action, so PermissionDenied is checked
                ' only once iReply is 0.
                If (resB.PermissionDenied = True) Then
                    sUserError = "Permission denied"
                    iReturn = -102

                End If
            End If

        Catch ex As Exception
            ' ToString keeps the exception type, message and stack trace, so ErrorDescription
            ' holds the full detail.
            iReturn = -1501
            sUserError = ex.ToString()
        Finally
            ErrorDescription = sUserError
        End Try

        Return iReturn
    End Function

    ''' <summary>
    ''' Adds this format as a new record owned by the current user. The return codes are the same as
    ''' for DeleteByPrintID.
    ''' </summary>
    Public Function SaveAsNew() As Integer
        Dim iReturn As Integer
        Dim sUserError As String = ""
        Try
            ' The owner sent is the current user's uid from ApiCredentials, not this object's
            ' OwnerUid. PrintID is not sent; it comes back in the reply. GetSettings runs inside
            ' the Try, so an exception from a derived class returns -1501.
            Dim iH As New DorvaZa.PrintDef.PrintDefItem With {
                .OwnerUid = ApiCredentials.gApiUid,
                .PrintType = Me.PrintType,
                .CategoryName = CategoryName,
                .FormatName = FormatName,
                .Settings = GetSettings()
            }
            Dim rqAdd As New DorvaZa.PrintDef.AddRequest()
            rqAdd.aid = ApiCredentials.gApiAid
            rqAdd.sid = ApiCredentials.gApiSid
            rqAdd.tzid = TimeZoneInfo.Local.Id
            rqAdd.PrintDef = iH
            Dim cAdd As New OaApiClient.PrintDef.Add(ApiHttpClient.gApiHttpClient)

            Dim iReply As Integer = cAdd.DoAction(rqAdd)
            If (iReply <> 0) Then
                sUserError = cAdd.HttpError.Message
                iReturn = -101
            Else
                Dim resB As DorvaZa.PrintDef.AddResult = cAdd.ResultObject

                If (resB.PermissionDenied = True) Then
                    sUserError = "Permission denied"
                    iReturn = -102
                Else
                    ' Takes the new PrintID and owner from the reply, so later SaveAsUpdate and
                    ' DeleteByPrintID calls target this record.
                    PrintID = resB.PrintID
                    OwnerUid = resB.OwnerUid
                End If
            End If

        Catch ex As Exception
            iReturn = -1501
            sUserError = ex.ToString()
        Finally
            ErrorDescription = sUserError
        End Try

        Return iReturn
    End Function

    ''' <summary>
    ''' Overwrites the record named by PrintID, so PrintID must already be set, from SaveAsNew or a
    ''' loaded record. The return codes are the same as for DeleteByPrintID.
    ''' </summary>
    Public Function SaveAsUpdate() As Integer
        Dim iReturn As Integer
        Dim sUserError As String = ""
        Try
            ' Unlike SaveAsNew, this sends PrintID. The owner is again ApiCredentials.gApiUid,
            ' whatever OwnerUid holds, and nothing from the reply is copied back.
            Dim iH As New DorvaZa.PrintDef.PrintDefItem With {
                .PrintID = PrintID,
                .OwnerUid = ApiCredentials.gApiUid,
                .PrintType = Me.PrintType,
                .CategoryName = CategoryName,
                .FormatName = FormatName,
                .Settings = GetSettings()
            }
            Dim rqUpdate As New DorvaZa.PrintDef.UpdateRequest()
            rqUpdate.aid = ApiCredentials.gApiAid
            rqUpdate.sid = ApiCredentials.gApiSid
            rqUpdate.tzid = TimeZoneInfo.Local.Id
            rqUpdate.PrintDef = iH
            Dim cUpdate As New OaApiClient.PrintDef.Update(ApiHttpClient.gApiHttpClient)
            Dim iReply As Integer = cUpdate.DoAction(rqUpdate)
            If (iReply <> 0) Then
                sUserError = cUpdate.HttpError.Message
                iReturn = -101
            Else
                Dim resB As DorvaZa.PrintDef.UpdateResult = cUpdate.ResultObject

                If (resB.PermissionDenied = True) Then
                    sUserError = "Permission denied"
                    iReturn = -102
                End If
            End If

        Catch ex As Exception
            iReturn = -1501
            sUserError = ex.ToString()
        Finally
            ErrorDescription = sUserError
        End Try

        Return iReturn
    End Function

End Class
End Namespace
