' Opens the email editor dialog for a new document, an existing one, or a copy of one, then
' reports whether the user saved and under what ID. Each public method records the input document
' ID and parent form, then calls myStartEditor. myStartEditor creates an editor token through the
' API, shows frmEMEmailEdit modally with that token, closes the token to learn the save result,
' and asks the service to clean up the token. Saved and SavedDocID are reset at the start of every
' run and hold only the latest result.
Imports DorvaZa.EEditor

Namespace QUAVABEX

Public Class AccEmEditorApi

#Region " Public Properties "

  Public Property ErrorDescription As String

  ''' <summary>
  ''' Sent to the token request as CreateType through CInt, so these numeric values are what the
  ''' service receives.
  ''' </summary>
  Private Enum Start_Enum
    NewDoc = 0
    EditDoc = 1
    NewDocFromCopy = 2
  End Enum

#End Region

#Region " Private Properties "

  Private mbSaved As Boolean = False
  Private msSavedDocID As String = ""
  Private msDocID_Input As String = ""
  Private mParentForm As System.Windows.Forms.Form = Nothing

#End Region

#Region " Public Properties "

  ReadOnly Property Saved() As Boolean
    Get
      Return (mbSaved)
    End Get
  End Property

  ReadOnly Property SavedDocID() As String
    Get
      Return (msSavedDocID)
    End Get
  End Property

#End Region

#Region " Public Methods "

  Public Function NewDocument(uParentForm As System.Windows.Forms.Form) As Integer
    Dim lRet As Integer

    Try
      ' Cleared so that a document ID left from an earlier edit or copy call is not sent with a
      ' new-document request.
      msDocID_Input = ""
      mParentForm = uParentForm
      lRet = myStartEditor(Start_Enum.NewDoc)

    Catch ex As Exception
      lRet = -244

      Me.ErrorDescription = "Error in NewDocument: " & ex.ToString

    End Try

    Return (lRet)
  End Function

  Public Function EditDocument(uParentForm As System.Windows.Forms.Form, sDocID As String) As Integer
    Dim lRet As Integer

    Try
      msDocID_Input = sDocID
      mParentForm = uParentForm
      lRet = myStartEditor(Start_Enum.EditDoc)

    Catch ex As Exception
      lRet = -244

      Me.ErrorDescription = "Error in EditDocument: " & ex.ToString

    End Try

    Return (lRet)
  End Function

  Public Function NewDocumentFromCopy(uParentForm As System.Windows.Forms.Form, sDocID As String) As Integer
    Dim lRet As Integer

    Try
      msDocID_Input = sDocID
      mParentForm = uParentForm
      lRet = myStartEditor(Start_Enum.NewDocFromCopy)

    Catch ex As Exception
      lRet = -244

      Me.ErrorDescription = "Error in NewDocumentFromCopy: " & ex.ToString

    End Try

    Return (lRet)
  End Function

#End Region

#Region " Private Methods "

  ''' <summary>
  ''' Returns 0 on success, -101 for an HTTP failure, -102 when permission is denied, -103 when the
  ''' token is not created, and -1001 on
  ''' an exception. Errors are shown to the user in a message box from Finally and are not stored in
  ''' ErrorDescription.
  ''' </summary>
  Private Function myStartEditor(iStart As Start_Enum) As Integer
    Dim lRet As Integer
    Dim sMsg As String = Nothing

    Try
      mbSaved = False
      msSavedDocID = ""
      Dim sTokenID As String = ""

      If lRet = 0 Then
        Dim uRequest As New CreateTokenRequest() With {
          .aid = ApiCredentials.gApiAid,
          .sid = ApiCredentials.gApiSid,
          .tzid = TimeZoneInfo.Local.Id,
          .CreateType = CInt(iStart),
          .DocID = msDocID_Input
        }
        Dim uClient As New OaApiClient.EEditor.CreateToken(ApiHttpClient.gApiHttpClient)
        If uClient.DoAction(uRequest) <> 0 Then
          lRet = -101
          sMsg = uClient.HttpError.Message
        Else
          Dim uResults As CreateTokenResult = uClient.ResultObject
          If uResults.PermissionDenied Then
            lRet = -102
            sMsg = "Permission denied"

          Else
            If uResults.IsCreated Then
              sTokenID = uResults.TokenID
            Else
              lRet = -103
              sMsg = "Token not created"
            End If
          End If
        End If
      End If

      If lRet = 0 Then
        ' A new form is created and disposed on each run. ShowDialog blocks until the user closes
        ' the editor, and a nonzero SetupForm result skips the dialog and reports the form's own
        ' error text.
        Using frm As New frmEMEmailEdit()
          lRet = frm.SetupForm(ApiCredentials.gApiAid, sTokenID, True)
          If lRet <> 0 Then
            sMsg = frm.ErrorDescription
          Else
            frm.ShowDialog(mParentForm)
          End If
        End Using
      End If

      ' The token is closed only after the dialog returns, and this reply is the only source of
      ' Saved and SavedDocID; after any earlier failure both keep their reset values.
      If lRet = 0 Then
        Dim uRequest As New CloseTokenRequest() With {
          .aid = ApiCredentials.gApiAid,
          .sid = ApiCredentials.gApiSid,
          .tzid = TimeZoneInfo.Local.Id,
          .TokenID = sTokenID
        }
        Dim uClient As New OaApiClient.EEditor.CloseToken(ApiHttpClient.gApiHttpClient)
        If uClient.DoAction(uRequest) <> 0 Then
          lRet = -101
          sMsg = uClient.HttpError.Message
        Else
          Dim uResults As CloseTokenResult = uClient.ResultObject
          If uResults.PermissionDenied Then
            lRet = -102
            sMsg = "Permission denied"

          Else
            mbSaved = uResults.IsSaved
            If mbSaved Then
              msSavedDocID = uResults.SavedDocID
            End If
          End If
        End If
      End If

      ' Cleanup runs whether or not the steps above failed, even with an empty token ID when
      ' creation failed, but it is skipped if an exception was thrown; its errors never change
      ' lRet.
      Call myCleanupToken(sTokenID)


    Catch ex As Exception
      lRet = -1001
      sMsg = ex.ToString

    Finally
      If String.IsNullOrEmpty(sMsg) = False Then
        MsgBox(sMsg)
      End If

    End Try

    Return (lRet)
  End Function

  ''' <summary>
  ''' The DoAction result is not checked, and any exception is swallowed, so callers get no signal
  ''' from this step.
  ''' </summary>
  Private Sub myCleanupToken(sTokenID As String)

    Try
      Dim uRequest As New CleanupTokenRequest() With {
        .aid = ApiCredentials.gApiAid,
        .sid = ApiCredentials.gApiSid,
        .tzid = TimeZoneInfo.Local.Id,
        .TokenID = sTokenID
      }
      Dim uClient As New OaApiClient.EEditor.CleanupToken(ApiHttpClient.gApiHttpClient)
      uClient.DoAction(uRequest)

    Catch

    End Try
  End Sub

#End Region

End Class


End Namespace
