' Lets the user edit which marketing websites a contact is linked to, and returns an integer
' status code. It loads the websites the user may edit contacts for, then loads the contact's
' current links. It shows both in a modal dialog and sends the dialog's additions, then its
' deletions, to the contact website link API. Each step runs only while the status is still 0. On
' any nonzero result, ErrorDescription holds the message.
Imports DorvaZa

Namespace QUAVABEX
Public Class winformMarketingWebsiteHelperApi
    ''' <summary>
    ''' Cleared at the start of each EditWebsiteContactLinks call and written only when that call
    ''' returns nonzero.
    ''' </summary>
    Property ErrorDescription As String

    ''' <summary>
    ''' Returns 0 on success, including when the user closes the dialog without saving. Failure
    ''' codes are -101 when an API call returns Nothing, -102 when permission is denied, -187 when
    ''' there are no websites to choose from, and -211 for an exception. Any nonzero SetupForm code
    ''' from the dialog is passed back unchanged.
    ''' </summary>
    Public Function EditWebsiteContactLinks(
                        ByVal fParent As System.Windows.Forms.Form,
                        ByVal sEntryID As String,
                        ByVal sDefaultWebsiteID As String,
                        ByVal bShowWebsiteSelection As Boolean
                        ) As Integer

        ' Starts at 0 as the Integer default, so the "If iRet = 0" checks below chain the steps
        ' and the first failure skips everything after it.
        Dim iRet As Integer
        Dim sErrMsg As String = ""
        Try

            Me.ErrorDescription = ""

            ' get websites that current user can publish to current folder
            Dim WebsiteToChooseFromList = ApiEWebsiteList.GetWebsiteListAccessEditFolderContactsAsList(sErrMsg)

            If (WebsiteToChooseFromList Is Nothing) Then

                ' failed
                iRet = -101

            ElseIf WebsiteToChooseFromList.Count = 0 Then
                ' An empty website list is reported with its own code and message, separately from
                ' a failed lookup (Nothing).
                iRet = -187 ' no websites to choose from
                sErrMsg = "There are no Marketing Folders that you have permission to edit."

            Else

                ' get links for current contact
                Dim WebsiteLinkList As List(Of ContactWebsiteLink.ContactWebsiteLinkItem)
                WebsiteLinkList = Nothing
                If iRet = 0 Then

                    Dim ResultObj = ApiContactWebsiteLink.GetContactWebsiteLinks(sEntryID, sErrMsg)
                    If (ResultObj Is Nothing) Then
                        iRet = -101 ' Failed
                    ElseIf ResultObj.PermissionDenied = True Then
                        sErrMsg = "Permission denied"
                        iRet = -102 ' Permission Denied
                    Else
                        WebsiteLinkList = ResultObj.ContactWebsiteLinks
                        ' A Nothing link list is replaced with an empty one so the dialog always
                        ' receives a list, even for a contact with no links.
                        If WebsiteLinkList Is Nothing Then
                            WebsiteLinkList = New List(Of ContactWebsiteLink.ContactWebsiteLinkItem)
                        End If
                    End If

                End If


                Dim AddList As List(Of ContactWebsiteLink.FolderItem) = Nothing
                Dim DelList As List(Of ContactWebsiteLink.FolderItem) = Nothing

                If iRet = 0 Then

                    ' The Using block disposes the form only after AddList and DelList have been
                    ' copied out of it.
                    Using frm As New frmEMEditContactWebsiteLinksApi()

                        With frm
                            .Websites = WebsiteToChooseFromList
                            .WebsiteLinks = WebsiteLinkList
                            .DefaultWebsiteID = sDefaultWebsiteID
                            .ShowWebsiteSelection = bShowWebsiteSelection
                            ' A nonzero setup result stops the method before the dialog is shown,
                            ' and the form's own error text is reported.
                            iRet = .SetupForm()
                            If iRet <> 0 Then
                                sErrMsg = .ErrorDescription
                            Else
                                .ShowDialog(fParent)
                                ' If the user does not save, both lists stay Nothing, so no API
                                ' calls follow.
                                If .Saved Then
                                    AddList = .AddList
                                    DelList = .DelList
                                End If
                            End If


                        End With
                    End Using
                End If

                ' Additions are sent before deletions. If the add fails, the deletions are
                ' skipped, and additions already sent are not undone.
                If iRet = 0 Then
                    If Not AddList Is Nothing Then
                        If AddList.Count > 0 Then
                            Dim ResultObj = ApiContactWebsiteLink.ContactAddLinks(sEntryID, AddList, sErrMsg)
                            If (ResultObj Is Nothing) Then
                                iRet = -101 ' Failed
                            ElseIf ResultObj.PermissionDenied = True Then
                                iRet = -102 ' Permission Denied
                                sErrMsg = "Permission denied"
                            End If
                        End If
                    End If
                End If

                If iRet = 0 Then
                    If Not DelList Is Nothing Then
                        ' An empty deletion list skips the API call.
                        If DelList.Count > 0 Then
                            Dim ResultObj = ApiContactWebsiteLink.ContactDeleteLinks(sEntryID, DelList, sErrMsg)
                            If (ResultObj Is Nothing) Then
                                iRet = -101 ' Failed
                            ElseIf ResultObj.PermissionDenied = True Then
                                iRet = -102 ' Permission Denied
                                sErrMsg = "Permission denied"
                            End If
                        End If

                    End If
                End If

            End If

        Catch ex As Exception
            iRet = -211 ' Unhandled exception
            ' ex.ToString gives the full exception text, including the stack trace, rather than
            ' just the message.
            sErrMsg = ex.ToString
        Finally
            ' On success ErrorDescription keeps the empty value set at the start of the call.
            If iRet <> 0 Then
                Me.ErrorDescription = sErrMsg
            End If
        End Try

        Return iRet

    End Function


End Class
End Namespace
