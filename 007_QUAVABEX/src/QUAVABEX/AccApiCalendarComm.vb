' Takes a text command such as "GOTO TODAY" from an outside caller, splits it into a verb and an
' argument, and dispatches it to the calendar's main form or to mMainCal2. ExecuteCommand is the
' only entry point. It resets msErrorDescription, msCommandResult and mbCommandCanceled on every
' call, so CommandResult and CommandCanceled describe only the most recent command. GOTO and OPEN
' are skipped while the form reports that it is busy, and CommandCanceled reports that skip. The
' HIDE and RESTORE sub-commands of MISC share the saved window-state fields, so RESTORE has an
' effect only after a HIDE that actually moved the form.
Option Compare Binary
Option Explicit On

Namespace QUAVABEX
Public Class AccApiCalendarComm
#Region " Private data members "
    Private mMyParentForm As frmAccCalMain
    Private msErrorDescription As String
    Private msCommandResult As String
    Private mbCommandCanceled As Boolean
    Private Const calComm_GETSTATUS As String = "GETSTATUS"
    Private Const calComm_VISIBLE As String = "VISIBLE"
    Private Const calComm_OPEN As String = "OPEN"
    Private Const calComm_OPEN_TASKINBOX As String = "TASKINBOX"
    Private Const calComm_GOTO As String = "GOTO"
    Private Const calComm_GOTO_TODAY As String = "TODAY"
    Private Const calComm_MISC As String = "MISC"
    ''' <summary>
    ''' Saved by MISC HIDE and read by MISC RESTORE: whether the form is parked, whether it was
    ''' maximized, and its normal-state position before it was moved.
    ''' </summary>
    Private mbFormHidden As Boolean
    Private mbFormMax As Boolean
    Private mlFormLeft As Integer
    Private mlFormTop As Integer
#End Region
#Region " Properties "
    ''' <summary>
    ''' The getter creates a new frmAccCalMain the first time it is read with nothing assigned, so
    ''' every command path has a form to call; assigning Nothing clears the field, and the next read
    ''' creates a fresh form.
    ''' </summary>
    Public Property MyParentForm() As frmAccCalMain
        Get
            On Error Resume Next
            If mMyParentForm Is Nothing Then
                mMyParentForm = New frmAccCalMain
            End If
            MyParentForm = mMyParentForm
        End Get
        Set(ByVal Value As frmAccCalMain)
            On Error Resume Next
            mMyParentForm = Nothing
            If Not Value Is Nothing Then
                mMyParentForm = Value
            End If
        End Set
    End Property

    Public ReadOnly Property CommandCanceled() As Boolean
        Get
            CommandCanceled = mbCommandCanceled
        End Get
    End Property

    Public ReadOnly Property CommandResult() As String
        Get
            CommandResult = msCommandResult
        End Get
    End Property

    Public ReadOnly Property ErrorDescription() As String
        Get
            ErrorDescription = msErrorDescription
        End Get
    End Property

#End Region
#Region " Public Methods "
    Public Function ExecuteCommand(ByVal CmdStr As String) As Integer
        On Error Resume Next
        Dim lRet As Integer
        Dim bIsBusy As Boolean
        Dim lPos As Integer
        Dim sTemp As String
        Dim sCommand As String
        Dim sValue As String

        lRet = 0
        msErrorDescription = ""
        msCommandResult = ""
        mbCommandCanceled = False

        sTemp = CmdStr.Trim()
        sCommand = ""
        sValue = ""
        ' The first space separates verb from argument: " goto  today " trims to "goto  today",
        ' giving sCommand "GOTO" and sValue "today". The argument keeps its case here, and each
        ' handler upper-cases it itself.
        lPos = sTemp.IndexOf(" ")
        If lPos >= 0 Then
            sCommand = sTemp.Substring(0, lPos).ToUpper()
            sValue = sTemp.Substring(lPos + 1).Trim()
        Else
            sCommand = sTemp.ToUpper()
            sValue = ""
        End If

        ' Unrecognised verbs fall through with no action, still return 0 and leave CommandResult
        ' empty.
        Select Case sCommand
            Case calComm_GETSTATUS
                msCommandResult = MyParentForm.AppStatus
            Case calComm_VISIBLE
                mMainCal2.oaShowCal()
            Case calComm_GOTO
                If MyParentForm.IsAppStatusBusy Then
                    bIsBusy = True
                Else
                    calCommGoTo(sValue)
                End If
            Case calComm_OPEN
                If MyParentForm.IsAppStatusBusy Then
                    bIsBusy = True
                Else
                    calCommOpen(sValue)
                End If
            Case calComm_MISC
                msCommandResult = calCommMisc(sValue)
        End Select

        ' Only GOTO and OPEN can set bIsBusy, so CommandCanceled is True only when one of those
        ' was refused because the form was busy.
        mbCommandCanceled = bIsBusy
        ExecuteCommand = lRet
    End Function
#End Region
#Region " Private Methods "

    Private Sub calCommGoTo(ByVal cmd As String)
        On Error Resume Next
        Dim sTemp As String
        ' Any argument other than TODAY is ignored.
        sTemp = cmd.Trim().ToUpper()
        Select Case sTemp
            Case calComm_GOTO_TODAY
                Call MyParentForm.GotoToday()
        End Select
    End Sub
    Private Sub calCommOpen(ByVal cmd As String)
        On Error Resume Next
        Dim sTemp As String
        sTemp = cmd.Trim().ToUpper()
        Select Case sTemp
            Case calComm_OPEN_TASKINBOX
                Call mMainCal2.oaShowCal()
        End Select
    End Sub

    ''' <summary>
    ''' Returns a value string for query keywords, or runs a window action and returns "1"; unknown
    ''' keywords return an empty string.
    ''' </summary>
    Private Function calCommMisc(ByVal cmd As String) As String
        On Error Resume Next
        Dim sRet As String
        Dim sTemp As String

        sRet = ""
        sTemp = cmd.Trim().ToUpper()

        Select Case sTemp
            Case "PUBLISHER"
                sRet = "Sample Publisher, Inc."
            Case "ACCOUNT"
                sRet = gCurrentUser.AccountName
            Case "USERNAME"
                sRet = gCurrentUser.UserName
            Case "TITLE"
                sRet = gCurrentUser.AppTitle.Trim()
            Case "VERSION"
                sRet = My.Application.Info.Version.ToString()
            Case "REVISION"
                sRet = My.Application.Info.Version.Revision
            Case "COMMVERSION"
                sRet = "2"

            Case "SHUTDOWN"
                sRet = ""
                Call MyParentForm.ShutDown(5)

            Case "HIDE"
                ' While the form is busy it is left where it is, but "1" is still returned below.
                If MyParentForm.IsAppStatusBusy Then
                Else
                    mbFormHidden = True
                    If MyParentForm.WindowState = FormWindowState.Maximized Then
                        mbFormMax = True
                    Else
                        mbFormMax = False
                    End If
                    ' The window is made Normal before Left and Top are read, so the saved
                    ' position is the restorable one and the move below takes effect.
                    MyParentForm.WindowState = FormWindowState.Normal
                    mlFormLeft = MyParentForm.Left
                    mlFormTop = MyParentForm.Top
                    ' The new top is the screen height minus the frame height (form height less
                    ' client height) minus 4. With a 1080 screen, a 600 form and a 570 client area
                    ' it is 1080 - 600 + 570 - 4 = 1046, which leaves only the top 34 pixels on
                    ' screen at the left edge.
                    MyParentForm.SetBounds(0, Screen.PrimaryScreen.Bounds.Height - MyParentForm.Height + MyParentForm.ClientRectangle.Height - 4,
                                            0, 0, BoundsSpecified.Location)
                End If
                sRet = "1"

            Case "RESTORE"
                ' Without a prior HIDE nothing moves; the flag is cleared first, so a second
                ' RESTORE also does nothing.
                If mbFormHidden Then
                    mbFormHidden = False
                    MyParentForm.SetBounds(mlFormLeft, mlFormTop, 0, 0, BoundsSpecified.Location)
                    If mbFormMax Then
                        MyParentForm.WindowState = FormWindowState.Maximized
                    End If
                End If
                sRet = "1"

        End Select

        calCommMisc = sRet
    End Function

#End Region
End Class
End Namespace
