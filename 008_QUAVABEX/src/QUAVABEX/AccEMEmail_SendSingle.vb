' Runs the single-email send flow for one contact. SendEmail first checks the entry ID, then loads
' the user's saved sender, website and template choices. It then shows a template picker
' (mySelectDocID) and then the send form (mySendSingle). Each step runs only while the return code
' is still 0 and the user has not cancelled. The form's final choices are kept in the module
' fields, and mySaveSettings writes them back only after a real send. Errors come back as a
' nonzero code with ErrorDescription, and SendEmail also shows that text in a message box.
Namespace QUAVABEX
Public Class AccEMEmail_SendSingle

    Public Property ErrorDescription As String

    Public Sub New()

    End Sub

#Region " Private Variables"

    ''' <summary>
    ''' Set by the template picker when the user closes it without choosing. A cancel stops the
    ''' later steps but leaves the return code at 0, so callers must check Sent to know whether
    ''' anything went out.
    ''' </summary>
    Private mbCanceled As Boolean
    Private mParentForm As Form
    Private msEntryID As String
    Private msDocID As String
    Private msWebsiteID As String
    Private msVerifiedEmailID As String
    Private mSettings As AccEMEmail_SendSingleSettings
    Private mbSent As Boolean = False
    Private msSentEmailID As String
    Private msSentDocumentName As String
#End Region

    ''' <summary>
    ''' True only after the send form reports a sent email during the latest SendEmail call. It is
    ''' reset at the start of each call.
    ''' </summary>
    Public ReadOnly Property Sent As Boolean
        Get
            Return mbSent
        End Get
    End Property

    Public ReadOnly Property SentEmailID As String
        Get
            ' Turns a null into "" so callers never get Nothing, even before any call to
            ' SendEmail.
            If msSentEmailID Is Nothing Then msSentEmailID = ""
            Return msSentEmailID
        End Get
    End Property

    Public ReadOnly Property SentDocumentName As String
        Get
            If msSentDocumentName Is Nothing Then msSentDocumentName = ""
            Return msSentDocumentName
        End Get
    End Property

    ''' <summary>
    ''' Returns 0 on success or cancel, or a negative code on failure. The parent form is used to
    ''' own every dialog and message box shown along the way.
    ''' </summary>
    Public Function SendEmail(uParentForm As System.Windows.Forms.Form,
                              sEntryID As String, sDefaultDocID As String) As Integer

        Dim iReturn As Integer

        ' The result flags are reset first, so Sent and the sent IDs describe only this call.
        Try
            mbSent = False
            mbCanceled = False
            msSentEmailID = ""
            msSentDocumentName = ""

            mParentForm = uParentForm

            'Get entry ID parm
            If AccGuidHelper.IsValidGuidAndNotNullGuid(sEntryID, "B") = False Then
                iReturn = -101
                ErrorDescription = "You must select a contact."
            Else
                msEntryID = sEntryID
            End If

            'Get the email settings (doc ID, email ID, etc)
            If iReturn = 0 AndAlso mbCanceled = False Then
                mSettings = New AccEMEmail_SendSingleSettings
                With mSettings
                    ' Loads the saved choices; its return code is not checked, so a failed load
                    ' just leaves all three values empty.
                    .LoadSettings()
                    msVerifiedEmailID = .VerifiedEmailID
                    msWebsiteID = .WebsiteID
                    msDocID = .DocID
                End With

                'If the default is passed in, use it instead
                If AccGuidHelper.IsValidGuidAndNotNullGuid(sDefaultDocID, "B") Then
                    msDocID = sDefaultDocID
                End If
            End If

            'Select from a menu of email templates
            If iReturn = 0 AndAlso mbCanceled = False Then iReturn = mySelectDocID()

            'Show the send form for the selected contact and template
            If iReturn = 0 AndAlso mbCanceled = False Then iReturn = mySendSingle()

            'Save settings as we go
            If iReturn = 0 AndAlso mbCanceled = False Then mySaveSettings()

        Catch ex As Exception
            iReturn = -134
            ErrorDescription = "Error in SendEmail: " & ex.ToString

        Finally
            ' The message box appears only for failures that have text; a cancel (code 0) shows
            ' nothing.
            If iReturn <> 0 AndAlso
               String.IsNullOrWhiteSpace(ErrorDescription) = False Then
                oaMsgBox(mParentForm, ErrorDescription, "")
            End If
        End Try

        Return iReturn

    End Function

    ''' <summary>
    ''' Shows the template console with the current doc ID preselected. On OK with a selection it
    ''' replaces msDocID; otherwise it marks the flow cancelled. Returns the console's setup code or
    ''' -134 on an exception.
    ''' </summary>
    Private Function mySelectDocID() As Integer

        Dim iReturn As Integer

        Try
            Using ocon As New frmEMEmailMergeDocConsoleApi
                With ocon
                    Dim sNextDocID As String = ""
                    If String.IsNullOrEmpty(msDocID) = False Then sNextDocID = msDocID

                    .SelectMessage = "The next step is a preview of the email before sending."
                    iReturn = .Setup_SendEmail_NextButton(sNextDocID)
                    If iReturn = 0 Then
                        .ShowDialog(mParentForm)
                        If .OK = True _
                            And String.IsNullOrEmpty(.SelectedID) = False Then
                            msDocID = .SelectedID
                        Else
                            mbCanceled = True
                        End If
                    Else
                        ErrorDescription = .ErrorDescription
                    End If
                End With
            End Using

        Catch ex As Exception
            iReturn = -134
            ErrorDescription = "Error in mySelectDocID: " & ex.ToString

        Finally
            ' On any failure the doc ID is cleared, so no template chosen earlier carries into a
            ' later step.
            If iReturn <> 0 Then
                msDocID = ""
            End If
        End Try

        Return iReturn

    End Function

    ''' <summary>
    ''' Opens the send form for the chosen template and contact, passing in the current sender and
    ''' website IDs.
    ''' </summary>
    Private Function mySendSingle() As Integer

        Dim iReturn As Integer

        Try
            If iReturn = 0 Then
                Using ofrm As New frmEMEmail_SendSingleApi
                    With ofrm
                        .VerifiedEmailID = msVerifiedEmailID
                        .WebsiteID = msWebsiteID

                        iReturn = .SetupForm(msDocID, msEntryID)
                        If iReturn <> 0 Then
                            ErrorDescription = .ErrorDescription
                            ' Exit Try skips the dialog when setup fails and returns the setup
                            ' code with the form's error text.
                            Exit Try 'from Try
                        End If

                        .ShowDialog(mParentForm)
                        ' These values are copied back even when nothing was sent, so
                        ' mySaveSettings and the public properties see the form's final state.
                        mbSent = .Sent
                        msVerifiedEmailID = .VerifiedEmailID
                        msWebsiteID = .WebsiteID
                        msSentEmailID = .SentEmailID
                        msSentDocumentName = .SentDocumentName
                    End With
                End Using
            End If

        Catch ex As Exception
            iReturn = -634
            ErrorDescription = "Error in mySendSingle: " & ex.ToString

        End Try

        Return iReturn

    End Function

    ''' <summary>
    ''' Saves only when an email was sent and at least one of the three IDs differs from what was
    ''' loaded. Example: a send with a new template but the same sender and website still saves all
    ''' three. Exceptions are swallowed, so a failed save never affects SendEmail's result.
    ''' </summary>
    Private Sub mySaveSettings()

        Try
            If mbSent = True Then
                If msVerifiedEmailID <> mSettings.VerifiedEmailID OrElse
                   msWebsiteID <> mSettings.WebsiteID OrElse
                   msDocID <> mSettings.DocID Then
                    With mSettings
                        .VerifiedEmailID = msVerifiedEmailID
                        .WebsiteID = msWebsiteID
                        .DocID = msDocID
                        .SaveSettings()
                    End With
                End If
            End If

        Catch
        End Try

    End Sub


End Class
End Namespace
