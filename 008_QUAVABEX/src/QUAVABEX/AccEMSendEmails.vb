' Opens the bulk email wizard with the caller's folder cache, categories, search result and
' current entry. SkipHowTo is passed into the wizard and read back after it closes, so the next
' call keeps the user's choice.
Namespace QUAVABEX
Public Class AccEMSendEmails
    Public Property ErrorDescription As String

    Private mParent As Form = Nothing

    Public Property SkipHowTo As Boolean

#Region " Blast Emails"

    'Public Entry Point
    Public Function SendEmails(uParent As System.Windows.Forms.Form,
                                uFolderCacheNet As DorvaZa.FolderCache.Cache,
                                uCats As DorvaZa.CatCache.CacheListResult,
                                uSearchResult As AccPBSearchResult,
                                sCurrentEntryID As String) As Integer

        Dim iReturn As Integer

        Try
            ErrorDescription = ""
            mParent = uParent

            Using ofrm As New frmEMSendEmailWizardApi
                With ofrm
                    .SkipHowTo = Me.SkipHowTo
                    ' When setup fails, the dialog is never shown; the wizard's error text is
                    ' returned with its code.
                    iReturn = .SetupForm(uFolderCacheNet, uCats, uSearchResult, sCurrentEntryID)

                    If iReturn = 0 Then
                        .ShowDialog(mParent)
                        Me.SkipHowTo = .SkipHowTo
                    Else
                        ErrorDescription = .ErrorDescription
                    End If

                    .Close()
                End With
            End Using

        Catch ex As Exception
            ' Exceptions give -246 with the full exception text.
            iReturn = -246
            ErrorDescription = "Error in SendEmails: " & ex.ToString()

        End Try

        Return iReturn

    End Function

#End Region

End Class
End Namespace
