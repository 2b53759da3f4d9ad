' Writes a list of contacts to a new file. The method first checks its inputs. It then asks a
' header helper for the column header and loops over the entry IDs, passing each one to a single
' reused data helper and appending the record it returns. The result is an integer code, where 0
' means success and negative values are failures, and the failure text goes to ErrorDescription.
' The ContactExported event is raised after each record is written. Because the event runs
' synchronously, a handler can set StopExport to end the loop before the next record.
Imports System.IO
Imports OaApiClient

Namespace QUAVABEX
Public Class ApiExportAddressList
    Private _ErrorDescription As String
    Public Property ErrorDescription As String
        Get
            Return _ErrorDescription
        End Get
        Set(ByVal value As String)
            _ErrorDescription = value
        End Set
    End Property

    Public Event ContactExported As EventHandler(Of ContactExportedEventArgs)
    Protected Overridable Sub OnContactExported(e As ContactExportedEventArgs)
        RaiseEvent ContactExported(Me, e)
    End Sub

    ''' <summary>
    ''' StopExport is checked twice in each pass: before the record is fetched, and after the fetch
    ''' but before the write. A record fetched after a stop request is therefore dropped rather than
    ''' written.
    ''' </summary>
    Dim _StopExport As Boolean
    Public Property StopExport As Boolean
        Get
            Return _StopExport
        End Get
        Set(ByVal value As Boolean)
            _StopExport = value
        End Set
    End Property

    Dim _FileName As String
    Public Property FileName As String
        Get
            Return _FileName
        End Get
        Set(value As String)
            _FileName = value
        End Set
    End Property

    Dim _EntryIDs As List(Of String)
    Public Property EntryIDs As List(Of String)
        Get
            Return _EntryIDs
        End Get
        Set(value As List(Of String))
            _EntryIDs = value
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

    Dim _OutputHeader As List(Of String)
    Public Property OutputHeader As List(Of String)
        Get
            Return _OutputHeader
        End Get
        Set(value As List(Of String))
            _OutputHeader = value
        End Set
    End Property

    Public Function ExportContacts() As Integer
        Dim iReturn As Integer
        Dim sError As String = ""

        Try
            ' Reset at the start of every call. This lets a previous stop request, error text or
            ' header list from an earlier run not leak into this one.
            StopExport = False
            ErrorDescription = ""
            OutputHeader = Nothing


            ' Only the first failing check sets the code. Both "file exists" and "no settings"
            ' give -138, so callers need ErrorDescription to tell them apart.
            If String.IsNullOrWhiteSpace(FileName) Then
                iReturn = -136
                sError = "ExportContacts: No file name."

            ElseIf ((EntryIDs Is Nothing) OrElse (EntryIDs.Count = 0)) Then
                iReturn = -137
                sError = "ExportContacts: No the contact list is empty."

            ElseIf IO.File.Exists(FileName) Then
                iReturn = -138
                sError = "ExportContacts: The given file name already exists. " & FileName

            ElseIf (Settings Is Nothing) Then
                iReturn = -138
                sError = "ExportContacts: Settings is not given"
            End If

            If (iReturn = 0) Then
                ' Using closes the file even when an exception is thrown. A failure partway
                ' through leaves the header and the records already written in the file.
                Using oWriter As New StreamWriter(FileName)
                    '
                    ' Create the header
                    '
                    Dim oHeaderHelper As New ApiExportContactHeader()
                    oHeaderHelper.Settings = Settings
                    oHeaderHelper.ExportCustomFields = ExportCustomFields
                    ' The header is always fetched, even when Settings.Header is False, because
                    ' OutputHeader is filled from it either way.
                    iReturn = oHeaderHelper.CreateHeader()
                    If (iReturn <> 0) Then
                        sError = oHeaderHelper.ErrorDescription
                    Else
                        OutputHeader = oHeaderHelper.OutputList
                        If (Settings.Header) Then
                            oWriter.Write(oHeaderHelper.OutputData)
                        End If
                    End If

                    If (iReturn = 0) Then
                        Dim oDoExportHelper As New ApiExportContactData()
                        oDoExportHelper.Settings = Settings
                        oDoExportHelper.ExportCustomFields = ExportCustomFields

                        Dim iCount As Integer = EntryIDs.Count
                        For i = 0 To iCount - 1
                            If StopExport Then Exit For

                            oDoExportHelper.EntryID = EntryIDs.Item(i)
                            iReturn = oDoExportHelper.DoExport()
                            If (iReturn <> 0) Then
                                sError = oDoExportHelper.ErrorDescription
                                Exit For
                            End If

                            If StopExport Then Exit For
                            oWriter.Write(oDoExportHelper.OutputData)

                            ' Counts are 1-based. For three IDs the events report 1 of 3, 2 of 3,
                            ' then 3 of 3.
                            OnContactExported(New ContactExportedEventArgs(EntryIDs.Item(i), i + 1, iCount))

                            ' The AccText end marker (char 4) is written only after the last
                            ' record. If the loop ends early through StopExport or an error, the
                            ' file gets no marker.
                            If (i = iCount - 1) Then
                                If (Settings.FileFormat = DorvaZa.Options.ContactExportSettings.FileFormat_Enum.AccText) Then
                                    oWriter.Write(Convert.ToChar(4))
                                End If
                            End If
                        Next i
                    End If
                End Using
            End If


        Catch ex As Exception
            ' Any exception becomes -1102 with the full exception text. The Finally block copies
            ' the error text only on failure, so a successful run leaves ErrorDescription as the
            ' empty string set above.
            iReturn = -1102
            sError = ex.ToString()
        Finally
            If (iReturn <> 0) Then
                ErrorDescription = sError
            End If
        End Try
        Return iReturn
    End Function

End Class
End Namespace
