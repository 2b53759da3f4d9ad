' Polls account and session status from the web API and shows it in a tool strip label on the main
' form, ending the application when the account is inactive or the session is invalid.
' AccSessionValidate makes one ApiSession.AccountStatus call and copies its flags;
' AccSessionValidateControl creates a new one for each check. StartValidateSession must run first,
' because it stores the form, strip, label and IDs that later steps use, and it arms a timer for
' the first check. Each check then reschedules itself hourly while the account is inactive or a
' shutoff is pending and daily otherwise, and polling stops once the session is reported invalid.
Namespace QUAVABEX
Public Class AccSessionValidate

    Private msErrorDescription As String = ""
    Private msSessionID As String
    Private msAccountID As String
    Private msUserID As String
    Private mbIsAccountInactive As Boolean = False
    Private mbIsValidSession As Boolean = False
    Private mbIsShutoffPending As Boolean = False
    Private mdShutoffUtcDate As Date = Date.UtcNow
    Private mbShutoffAlertUser As Boolean = False

#Region "constructor"
    Public Sub New(ByVal sSessionID As String, ByVal sAccountID As String, ByVal sUserID As String)
        msSessionID = sSessionID
        msAccountID = sAccountID
        msUserID = sUserID
    End Sub
#End Region

#Region "object properties"
    Friend ReadOnly Property ErrorDescription As String
        Get
            Return msErrorDescription
        End Get
    End Property
    Friend Property IsAccountInactive As Boolean
        Get
            Return mbIsAccountInactive
        End Get
        Set(value As Boolean)
            mbIsAccountInactive = value
        End Set
    End Property
    Friend Property IsValidSession As Boolean
        Get
            Return mbIsValidSession
        End Get
        Set(value As Boolean)
            mbIsValidSession = value
        End Set
    End Property
    Friend Property IsShutoffPending As Boolean
        Get
            Return mbIsShutoffPending
        End Get
        Set(value As Boolean)
            mbIsShutoffPending = value
        End Set
    End Property
    Friend Property ShutoffUtcDate As Date
        Get
            Return mdShutoffUtcDate
        End Get
        Set(value As Date)
            mdShutoffUtcDate = value
        End Set
    End Property
    Friend Property ShutoffAlertUser As Boolean
        Get
            Return mbShutoffAlertUser
        End Get
        Set(value As Boolean)
            mbShutoffAlertUser = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Returns -101 when AccountStatus returns Nothing, and -100 with ErrorDescription set when an
    ''' exception is thrown. On success, execution reaches the end of the Function, which returns
    ''' the Integer default 0; myCheckStatus treats that value as success.
    ''' </summary>
    Public Function CheckStatus() As Integer
        Dim sErrorDescription As String = ""

        Try

            Dim response As DorvaZa.Session.AccountStatusResult = ApiSession.AccountStatus(sErrorDescription)

            If response Is Nothing Then
                Return -101 'error_shutoff_http
            End If

            mbIsAccountInactive = response.IsAccountInactive
            mbIsValidSession = response.IsValidSession
            mbIsShutoffPending = response.IsShutoffPending
            mdShutoffUtcDate = response.ShutoffUtcDate
            mbShutoffAlertUser = response.AlertUserOfShutoffPending

        Catch ex As Exception
            msErrorDescription = ex.Message
            Return -100

        End Try

    End Function
End Class

Public Class AccSessionValidateControl

    ''' <summary>
    ''' Declared WithEvents, so assigning a new Timer attaches mTimerValidate_Tick, and assigning
    ''' Nothing detaches it.
    ''' </summary>
    Private WithEvents mTimerValidate As Timer

    Private mbAccountValidationError As Boolean
    Private msAccountValidationErrorMsg As String
    Private mbIsAccountInactive As Boolean
    Private mbIsValidSession As Boolean
    Private mbIsShutoffPending As Boolean
    Private mParentForm As Form
    Private mToolStripShutoff As ToolStrip
    Private WithEvents mtslShutoff As ToolStripLabel
    Private msSessionID As String
    Private msAccountID As String
    Private msUserID As String
    Private mbIsQuavabexAccount As Boolean

#Region "validate session"
    Private Sub mTimerValidate_Tick(sender As Object, e As EventArgs) Handles mTimerValidate.Tick
        Try
            ' The timer is switched off before the check so it cannot tick again while the check
            ' runs; myCheckStatus turns it back on in its Finally block only while the session is
            ' still valid.
            mTimerValidate.Enabled = False
            Call myCheckStatus()
        Catch
        End Try
    End Sub

    Public Sub StartValidateSession(ByVal pParentForm As Form, ByVal pToolStripShutoff As ToolStrip, ByVal ptslShutoff As ToolStripLabel,
                                    ByVal sSessionID As String, ByVal sAccountID As String, ByVal sUserID As String, ByVal bIsQuavabexAccount As Boolean)
        Try
            mParentForm = pParentForm
            mToolStripShutoff = pToolStripShutoff
            mtslShutoff = ptslShutoff
            msSessionID = sSessionID
            msAccountID = sAccountID
            msUserID = sUserID
            mbIsQuavabexAccount = bIsQuavabexAccount

            Call myStartValidateSession(8)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Resets the cached state to an active, valid session with no error, so the first tick runs a
    ''' real check. A delay of zero or less becomes 1 ms, because a timer Interval must be positive;
    ''' the 8 passed by StartValidateSession becomes 8000 ms.
    ''' </summary>
    Private Sub myStartValidateSession(ByVal iDelayInSeconds As Integer)
        Try
            mbAccountValidationError = False
            msAccountValidationErrorMsg = ""
            mbIsAccountInactive = False
            mbIsValidSession = True
            mbIsShutoffPending = False

            If mTimerValidate Is Nothing Then
                mTimerValidate = New Timer
            End If

            If iDelayInSeconds <= 0 Then
                mTimerValidate.Interval = 1
            Else
                mTimerValidate.Interval = iDelayInSeconds * 1000
            End If

            mTimerValidate.Enabled = True
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Disables and drops the timer. A later myCheckStatus call, for example from a label click,
    ''' creates a new one in its Finally block if the session is still valid.
    ''' </summary>
    Public Sub StopValidateSession()
        Try

            If mTimerValidate IsNot Nothing Then
                mTimerValidate.Enabled = False
                mTimerValidate = Nothing
            End If

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing once mbIsValidSession is False, so an invalid session stays recorded and
    ''' polling ends. Otherwise it resets the flags before calling AccSessionValidate. A failed
    ''' check therefore leaves the session looking active and valid, sets mbAccountValidationError,
    ''' and schedules the next check a day later.
    ''' </summary>
    Private Sub myCheckStatus()
        Try

            If mbIsValidSession Then
                mbAccountValidationError = False
                msAccountValidationErrorMsg = ""
                mbIsAccountInactive = False
                mbIsValidSession = True
                mbIsShutoffPending = False

                Dim validate As AccSessionValidate = New AccSessionValidate(msSessionID,
                                                                            msAccountID,
                                                                            msUserID)

                If validate.CheckStatus() = 0 Then

                    mbIsAccountInactive = validate.IsAccountInactive
                    mbIsValidSession = validate.IsValidSession
                    mbIsShutoffPending = validate.IsShutoffPending

                    ' The branch order sets precedence: inactive account, then invalid session,
                    ' then pending shutoff. A pending shutoff shows the label only when the API
                    ' asks to alert the user.
                    If mbIsAccountInactive Then
                        mtslShutoff.Text = $"Your account is no longer active. Click here for details."
                        mToolStripShutoff.Visible = True
                    ElseIf Not mbIsValidSession Then
                        mtslShutoff.Text = $"Your user session is no longer valid. Click here for details."
                        mToolStripShutoff.Visible = True
                    ElseIf mbIsShutoffPending Then
                        If validate.ShutoffAlertUser Then
                            ' The date is printed with the current culture's short date format,
                            ' without converting it from UTC.
                            mtslShutoff.Text = $"Your account will be shutoff on {validate.ShutoffUtcDate.ToShortDateString()} due to non-payment. Click here for details."
                            mToolStripShutoff.Visible = True
                        Else
                            mToolStripShutoff.Visible = False
                        End If
                    Else
                        mToolStripShutoff.Visible = False
                    End If
                Else
                    mbAccountValidationError = True
                    msAccountValidationErrorMsg = validate.ErrorDescription

                    ' The failure detail is shown only for the account that IsQuavabexAccount
                    ' marks. Other accounts just hide the strip.
                    If mbIsQuavabexAccount Then
                        mtslShutoff.Text = "Your account information is not accessible. Click here for details."
                        mToolStripShutoff.Visible = True
                    Else
                        mToolStripShutoff.Visible = False
                    End If
                End If

            End If
        Catch ex As Exception
            mbAccountValidationError = True
            ' ToString keeps the exception type and stack trace, and the click handler shows that
            ' full text only for the marked account.
            msAccountValidationErrorMsg = ex.ToString
            If mbIsQuavabexAccount Then
                mtslShutoff.Text = "Your account information is not accessible. Click here for details."
                mToolStripShutoff.Visible = True
            Else
                mToolStripShutoff.Visible = False
            End If
        Finally

            ' Rescheduling depends only on the flags, so it also runs after errors. The interval
            ' is 3,600,000 ms (one hour) while the account is inactive or a shutoff is pending,
            ' and 86,400,000 ms (one day) otherwise; both fit in an Integer. An invalid session
            ' leaves the timer off.
            If mbIsValidSession Then
                If mTimerValidate Is Nothing Then
                    mTimerValidate = New Timer
                End If

                If mbIsAccountInactive OrElse mbIsShutoffPending Then
                    mTimerValidate.Interval = 1000 * 60 * 60 '1hr
                Else
                    mTimerValidate.Interval = 1000 * 60 * 60 * 24 '24hrs
                End If

                mTimerValidate.Enabled = True
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Re-runs the check first so the message matches the current state, which also restarts the
    ''' timer with a fresh interval. An inactive account or an invalid session ends the application
    ''' through GracefulExit(False) after the message, even if the user declines to open the web
    ''' page.
    ''' </summary>
    Private Sub mtslShutoff_Click(sender As Object, e As EventArgs) Handles mtslShutoff.Click
        Dim bQuit As Boolean
        Try

            myCheckStatus()

            If mbIsAccountInactive Then
                bQuit = True
                If ShowMsgBoxYesNo(mParentForm, $"Your account is no longer active.{Environment.NewLine & Environment.NewLine}Please visit webportal.example to contact us to reactivate your account.{Environment.NewLine & Environment.NewLine}Would you like to go to webportal.example now?", Nothing, False, False, False) Then
                    Process.Start("https://www.webportal.example")
                End If
            ElseIf Not mbIsValidSession Then
                bQuit = True
                ShowMsgBox(mParentForm, $"Your user session is no longer valid.{Environment.NewLine & Environment.NewLine}Please try to login in again.", Nothing, False, False)
            ElseIf mbIsShutoffPending Then
                ' A pending shutoff only offers to open the web page and leaves the strip as it
                ' is.
                If ShowMsgBoxYesNo(mParentForm, $"Please login to OA Mobile to manage your account.{Environment.NewLine & Environment.NewLine}Access your contacts, calendar and manage your account from your desktop, laptop, tablet or phone!{Environment.NewLine & Environment.NewLine}Would you like to go to webportal.example now?", Nothing, False, False, False) Then
                    Process.Start("https://app.webportal.example")
                End If
            ElseIf mbAccountValidationError Then
                If mbIsQuavabexAccount Then
                    ShowMsgBox(mParentForm, $"Your account information is not accessible at this time: {msAccountValidationErrorMsg}", Nothing, False, False)
                Else
                    ShowMsgBox(mParentForm, "Your account information is not accessible at this time.", Nothing, False, False)
                End If
                ' The error and all-clear cases hide the strip after the message, until a later
                ' check shows it again.
                mToolStripShutoff.Visible = False
            Else
                ShowMsgBox(mParentForm, $"Your account is now up to date.{Environment.NewLine & Environment.NewLine}Thank you!", Nothing, False, False)
                mToolStripShutoff.Visible = False
            End If

            If bQuit Then
                GracefulExit(False)
            End If

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same check and exit rules as the label click, but shows no message for a pending
    ''' shutoff, a failed check or an all-clear; myCheckStatus still updates the strip.
    ''' </summary>
    Public Sub CheckStatusWithLogout()
        Dim bQuit As Boolean
        Try

            myCheckStatus()

            If mbIsAccountInactive Then
                bQuit = True
                If ShowMsgBoxYesNo(mParentForm, $"Your account is no longer active.{Environment.NewLine & Environment.NewLine}Please visit webportal.example to contact us to reactivate your account.{Environment.NewLine & Environment.NewLine}Would you like to go to webportal.example now?", Nothing, False, False, False) Then
                    Process.Start("https://www.webportal.example")
                End If
            ElseIf Not mbIsValidSession Then
                bQuit = True
                ShowMsgBox(mParentForm, $"Your user session is no longer valid.{Environment.NewLine & Environment.NewLine}Please try to login in again.", Nothing, False, False)
            End If

            If bQuit Then
                GracefulExit(False)
            End If

        Catch
        End Try
    End Sub
#End Region


End Class
End Namespace
