' Shows a small message form whose title, prompt, checkbox text and button layout come from one of
' the SetupForm_ methods, which must run before ShowDialog. Each setup call resets every answer
' flag, stores a layout in mButtons and lets myButtons show and label btn1 to btn3 for it. Each
' click handler clears the answer flags, sets at most one of them from the layout and the button
' pressed, records the checkbox and closes the form. The caller then reads IsYes, IsNo, IsOK,
' IsCancel and DontAsk. Closing the window without pressing a button leaves every flag False.
Namespace QUAVABEX
Public Class frmEMMessageBox
    Private msErrorDescription As String

    ''' <summary>
    ''' Layouts map to buttons as follows: YesNo uses btn1 and btn2, YesNoCancel uses all three, OK
    ''' uses only btn1, and OKCancel uses btn1 and btn2; btn1 is the affirmative button in each
    ''' layout.
    ''' </summary>
    Private Enum Buttons_Enum
        YesNo = 0
        YesNoCancel = 1
        OK = 2
        OKCancel = 3
    End Enum
    ''' <summary>
    ''' Shared between setup and the click handlers; the handlers read it to decide which answer a
    ''' given button means.
    ''' </summary>
    Private mButtons As Buttons_Enum

    Private mbIsYes As Boolean
    Private mbIsNo As Boolean
    Private mbIsOK As Boolean
    Private mbIsCancel As Boolean
    ''' <summary>
    ''' True only when the checkbox was both visible and checked at the moment a button was pressed.
    ''' </summary>
    Private mbDontAsk As Boolean

    Public ReadOnly Property ErrorDescription As String
        Get
            Return msErrorDescription
        End Get
    End Property

    Public ReadOnly Property IsYes As Boolean
        Get
            Return mbIsYes
        End Get
    End Property

    Public ReadOnly Property IsNo As Boolean
        Get
            Return mbIsNo
        End Get
    End Property

    Public ReadOnly Property IsOK As Boolean
        Get
            Return mbIsOK
        End Get
    End Property

    Public ReadOnly Property IsCancel As Boolean
        Get
            Return mbIsCancel
        End Get
    End Property

    Public ReadOnly Property DontAsk As Boolean
        Get
            Return mbDontAsk
        End Get
    End Property

    ''' <summary>
    ''' Any layout error is rethrown, so the calling setup method's handler turns it into code -211
    ''' with its message.
    ''' </summary>
    Private Sub myButtons()
        Try



            Select Case mButtons
                Case Buttons_Enum.YesNo
                    btn1.Visible = True
                    btn2.Visible = True
                    btn3.Visible = False
                    btn1.Text = "Yes"
                    btn2.Text = "No"


                Case Buttons_Enum.YesNoCancel
                    btn1.Visible = True
                    btn2.Visible = True
                    btn3.Visible = True
                    btn1.Text = "Yes"
                    btn2.Text = "No"
                    btn3.Text = "Cancel"


                Case Buttons_Enum.OK
                    btn1.Visible = True
                    btn2.Visible = False
                    btn3.Visible = False
                    btn1.Text = "OK"


                Case Buttons_Enum.OKCancel
                    btn1.Visible = True
                    btn2.Visible = True
                    btn3.Visible = False
                    btn1.Text = "OK"
                    btn2.Text = "Cancel"

            End Select

        Catch
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Prepares the send-confirmation prompt with Yes and No buttons and a visible "don't ask"
    ''' checkbox. Returns 0, or -211 with ErrorDescription prefixed "Unable to setup form:" if
    ''' anything throws.
    ''' </summary>
    Public Function SetupForm_ConfirmSendEmail_YesNo() As Integer
        Dim iRetVal As Integer
        Dim sErrorDescription = ""

        Try
            'init
            msErrorDescription = ""
            ' Clears every answer from any earlier use.
            mbIsYes = False
            mbIsNo = False
            mbIsOK = False
            mbIsCancel = False
            mbDontAsk = False

            Me.Icon = My.Resources.ico101
            Me.Text = "Send Email"

            Me.Label1.Text = "Send the email now?"
            Me.chkDontAsk.Text = "Don't ask me this again, just send it"
            Me.chkDontAsk.Visible = True


            mButtons = Buttons_Enum.YesNo
            myButtons()

        Catch ex As Exception
            iRetVal = -211
            msErrorDescription = "Unable to setup form: " & ex.ToString


        End Try

        If iRetVal <> 0 Then
            If sErrorDescription.Length > 0 Then
                msErrorDescription = sErrorDescription
            End If
        End If

        Return iRetVal
    End Function

    ''' <summary>
    ''' Prepares a one-button notice naming sEmailAddress; the OK layout shows only btn1, so a click
    ''' there sets IsOK. Returns 0 or -211 in the same way as the confirmation setup.
    ''' </summary>
    Public Function SetupForm_EmailSent_OK(sEmailAddress As String) As Integer
        Dim iRetVal As Integer
        Dim sErrorDescription = ""

        Try
            'init
            msErrorDescription = ""
            mbIsYes = False
            mbIsNo = False
            mbIsOK = False
            mbIsCancel = False
            mbDontAsk = False

            Me.Icon = My.Resources.ico101
            Me.Text = "Email Sent"

            Me.Label1.Text = "The email was sent to " & sEmailAddress
            Me.chkDontAsk.Text = "Don't show me this again"
            Me.chkDontAsk.Visible = True


            mButtons = Buttons_Enum.OK
            myButtons()

        Catch ex As Exception
            iRetVal = -211
            msErrorDescription = "Unable to setup form: " & ex.ToString


        End Try

        If iRetVal <> 0 Then
            If sErrorDescription.Length > 0 Then
                msErrorDescription = sErrorDescription
            End If
        End If

        Return iRetVal
    End Function

    Private Sub btn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn1.Click
        Try
            ' Flags are cleared before one is set, so only the answer of the button just pressed
            ' remains.
            mbIsCancel = False
            mbIsNo = False
            mbIsOK = False
            mbIsYes = False

            ' btn1 means Yes in the Yes/No layouts and OK in the OK layouts, so it sets exactly
            ' one flag in every layout.
            Select Case mButtons
                Case Buttons_Enum.YesNo, Buttons_Enum.YesNoCancel
                    mbIsYes = True

                Case Buttons_Enum.OK, Buttons_Enum.OKCancel
                    mbIsOK = True

            End Select

            ' Masking with Visible keeps a hidden checkbox from reporting a checked state.
            mbDontAsk = chkDontAsk.Checked And chkDontAsk.Visible

            Me.Close()

        Catch ex As Exception
            oaMsgBox(Me, ex.ToString, "")

        End Try
    End Sub

    Private Sub btn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn2.Click
        Try
            mbIsCancel = False
            mbIsNo = False
            mbIsOK = False
            mbIsYes = False

            ' There is no branch for the OK layout, because btn2 is hidden there; a press in that
            ' case would leave all flags False.
            Select Case mButtons
                Case Buttons_Enum.YesNo, Buttons_Enum.YesNoCancel
                    mbIsNo = True

                Case Buttons_Enum.OKCancel
                    mbIsCancel = True

            End Select

            mbDontAsk = chkDontAsk.Checked And chkDontAsk.Visible

            Me.Close()

        Catch ex As Exception
            oaMsgBox(Me, ex.ToString, "")

        End Try
    End Sub

    Private Sub btn3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn3.Click
        Try
            mbIsCancel = False
            mbIsNo = False
            mbIsOK = False
            mbIsYes = False

            ' btn3 is visible only in the YesNoCancel layout, where it means Cancel.
            Select Case mButtons
                Case Buttons_Enum.YesNoCancel
                    mbIsCancel = True

            End Select

            mbDontAsk = chkDontAsk.Checked And chkDontAsk.Visible

            Me.Close()

        Catch ex As Exception
            oaMsgBox(Me, ex.ToString, "")

        End Try
    End Sub
End Class
End Namespace
