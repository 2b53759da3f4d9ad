' Loads the saved print formats of one print type from a remote PrintDef service and lists their
' categories. GetFormats builds a list request from the shared credentials and turns each returned
' item into a T, passing its settings string to that T's SetSettings. GetLoadedCategories then
' works on the list GetFormats stored. PrintDefLabelFormats fixes T to the label format.
Namespace QUAVABEX
''' <summary>
''' The saved formats of T's print type, loaded through PrintDef.
''' </summary>
Public Class PrintDefFormats(Of T As {PrintDefFormatBase, New})

    Private _ErrorDescription As String
    Public Property ErrorDescription() As String
        Set(ByVal value As String)
            _ErrorDescription = value
        End Set
        Get
            Return _ErrorDescription
        End Get
    End Property


    Private _Formats As List(Of T)
    Public Property Formats() As List(Of T)
        Set(ByVal value As List(Of T))
            _Formats = value
        End Set
        Get
            Return _Formats
        End Get
    End Property

    ''' <summary>
    ''' Loads the saved formats, including ones the current user does not own. Returns 0 on
    ''' success, -101 when the request fails, -102 when permission is denied and -1501 on an
    ''' exception. ErrorDescription holds the reason, or is cleared on success. Formats is replaced
    ''' only on success, so a failed call leaves the old list.
    ''' </summary>
    Public Function GetFormats(Optional bIncludeDeleted As Boolean = False) As Integer
        Dim iReturn As Integer
        Dim sUserError As String = ""
        Try
            Dim rqGetList As New DorvaZa.PrintDef.GetListRequest()
            rqGetList.aid = ApiCredentials.gApiAid
            rqGetList.sid = ApiCredentials.gApiSid
            rqGetList.tzid = TimeZoneInfo.Local.Id
            rqGetList.OwnerUid = ApiCredentials.gApiUid
            ' A throwaway T is built only to read its PrintType, which the New constraint allows.
            rqGetList.PrintType = New T().PrintType
            rqGetList.IncludeUnowned = True
            rqGetList.IncludeDeleted = bIncludeDeleted
            Dim cGetList As New OaApiClient.PrintDef.GetList(ApiHttpClient.gApiHttpClient)
            Dim iReply As Integer = cGetList.DoAction(rqGetList)
            If (iReply <> 0) Then
                sUserError = cGetList.HttpError.Message
                iReturn = -101
            Else
                Dim resB As DorvaZa.PrintDef.GetListResult = cGetList.ResultObject

                If (resB.PermissionDenied = True) Then
                    sUserError = "Permission denied"
                    iReturn = -102
                Else
                    Formats = New List(Of T)
                    ' When PrintDefs is Nothing the null-conditional comparison is not true, so
                    ' Formats stays an empty list instead of Nothing.
                    If (resB.PrintDefs?.Count > 0) Then
                        For Each iB As DorvaZa.PrintDef.PrintDefItem In resB.PrintDefs
                            Dim rPr As New T With {
                                .PrintID = iB.PrintID,
                                .IsDeleted = iB.IsDeleted,
                                .OwnerUid = iB.OwnerUid,
                                .CategoryName = If(iB.CategoryName, ""),
                                .FormatName = iB.FormatName
                            }
                            ' The result code of SetSettings is not checked, so a format whose
                            ' settings fail to parse is still added.
                            rPr.SetSettings(iB.Settings)
                            Formats.Add(rPr)
                        Next
                    End If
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
    ''' Returns distinct category names in order of first appearance, compared without regard to
    ''' case, keeping the first spelling; e.g. Custom then custom gives only Custom. It returns an
    ''' empty list while Formats is Nothing, and it skips deleted formats unless bIncludeDeleted is
    ''' set.
    ''' </summary>
    Public Function GetLoadedCategories(Optional bIncludeDeleted As Boolean = False) As List(Of String)
        Dim gl As New List(Of String)
        If (Formats IsNot Nothing) Then
            For Each iC As T In _Formats
                If ((bIncludeDeleted = True) OrElse (iC.IsDeleted = False)) Then
                    If (gl.Find(Function(p) p.Equals(iC.CategoryName, StringComparison.OrdinalIgnoreCase)) Is Nothing) Then
                        gl.Add(iC.CategoryName)
                    End If
                End If
            Next
        End If
        Return gl
    End Function

End Class

Public Class PrintDefLabelFormats
    Inherits PrintDefFormats(Of QUAVABEX.PrintDefLabelFormat)
End Class
End Namespace
