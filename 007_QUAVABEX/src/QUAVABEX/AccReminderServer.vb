Imports QUAVABEX

Namespace QUAVABEX
''' <summary>
''' Runs the reminders form on a separate thread with its own message loop (under Mono on the
''' calendar's UI thread, see StartServer). The form, settings and
''' events are Shared, so all instances control one form per process.
''' </summary>
Public Class AccReminderServer
    Private msErrorDescription As String = ""
    Public Shared Event SnoozeItem(ByVal Sender As Object, ByVal e As ReminderItemEventArgs)
    Public Shared Event DismissItem(ByVal Sender As Object, ByVal e As ReminderItemEventArgs)
    Public Shared Event DismissAndOpenItem(ByVal Sender As Object, ByVal e As ReminderItemEventArgs)
    Public Shared Event DismissAll(ByVal Sender As Object, ByVal e As ReminderDismissAllEventArgs)
    Public Shared Event OpenItem(ByVal Sender As Object, ByVal e As ReminderItemEventArgs)

    Private Shared mServer As System.Threading.Thread

    '   AccReminderServer provides a proxy method to the form's property
    Private Shared WithEvents mfrmReminders2 As frmReminders2

    ''' <summary>
    ''' The value is kept in a Shared field so a form created later by ServerThread starts with it.
    ''' A form that is already running is updated directly.
    ''' </summary>
    Private Shared msOwnerUid As String = ""
    Friend Property OwnerUid() As String
        Get
            Return msOwnerUid
        End Get
        Set(ByVal value As String)
            msOwnerUid = value
            If mfrmReminders2 IsNot Nothing Then mfrmReminders2.OwnerUid = value
        End Set
    End Property

    Enum ReminderSoundMode_Enum
        None
        Beep
        File
    End Enum

    Private Shared mReminderSoundMode As ReminderSoundMode_Enum = ReminderSoundMode_Enum.None
    Public Property ReminderSoundMode() As ReminderSoundMode_Enum
        Get
            Return mReminderSoundMode
        End Get
        Set(ByVal value As ReminderSoundMode_Enum)
            mReminderSoundMode = value
            If mfrmReminders2 IsNot Nothing Then
                mfrmReminders2.ReminderSoundMode = value
            End If
        End Set
    End Property

    Public Sub SetReminderSoundMode_None()
        ReminderSoundMode = ReminderSoundMode_Enum.None
    End Sub

    Public Sub SetReminderSoundMode_Beep()
        ReminderSoundMode = ReminderSoundMode_Enum.Beep
    End Sub

    Public Sub SetReminderSoundMode_File()
        ReminderSoundMode = ReminderSoundMode_Enum.File
    End Sub

    Private Shared msReminderSoundFile As String = ""
    Friend Property ReminderSoundFile() As String
        Get
            Return msReminderSoundFile
        End Get
        Set(ByVal value As String)
            msReminderSoundFile = value
            If mfrmReminders2 IsNot Nothing Then
                mfrmReminders2.ReminderSoundFile = value
            End If
        End Set
    End Property


    Public Sub RemoveReminderID(ByVal sReminderID As String)
        On Error Resume Next

        If mfrmReminders2 IsNot Nothing Then
            mfrmReminders2.RemoveReminderID(sReminderID)
        End If
    End Sub

    Public Sub ShowMessage(ByVal sMessage As String)
        On Error Resume Next

        If mfrmReminders2 IsNot Nothing Then
            mfrmReminders2.ShowMessage(sMessage)
        End If
    End Sub

    Public Sub SendFormToBack()
        On Error Resume Next

        If mfrmReminders2 IsNot Nothing Then
            mfrmReminders2.SendFormToBack()
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 on success, or -121 with msErrorDescription set. Success only means the thread
    ''' started; a failure while creating the form inside the thread is not reported here.
    ''' </summary>
    Public Function StartServer() As Integer
        Dim iReturn As Integer
        Try
            ' Any earlier form and thread are shut down first, so at most one reminder thread
            ' exists.
            StopServer()
            If Environment.OSVersion.Platform <> PlatformID.Win32NT Then
                ' Mono freezes when a second thread runs a message loop and a window scrolls (its
                ' issue 20598), so there the form runs on the calling (the calendar's UI) thread,
                ' shown once as Application.Run would; its own timer drives the checks.
                mfrmReminders2 = New frmReminders2(msOwnerUid, mReminderSoundMode, msReminderSoundFile)
                mfrmReminders2.Show()
                Return 0
            End If
            mServer = New System.Threading.Thread(New System.Threading.ParameterizedThreadStart(AddressOf ServerThread))
            mServer.Priority = System.Threading.ThreadPriority.BelowNormal
            mServer.Start()
        Catch ex As Exception
            msErrorDescription = "Unable to Start Server: " & ex.ToString
            iReturn = -121
        End Try
        Return iReturn
    End Function

    Public Sub ShowUserReminders()
        On Error Resume Next
        If mfrmReminders2 IsNot Nothing Then
            mfrmReminders2.ShowUserReminders()
        End If
    End Sub

    ''' <summary>
    ''' The form is closed first so Application.Run can return and the thread can end. The Join then
    ''' waits at most 100 ms before the thread is aborted.
    ''' </summary>
    Public Sub StopServer()
        On Error Resume Next
        If mfrmReminders2 IsNot Nothing Then mfrmReminders2.CloseForm()
        If mServer IsNot Nothing Then mServer.Join(100)
        If mServer IsNot Nothing Then
            If mServer.IsAlive Then mServer.Abort()
            mServer = Nothing
        End If
        ' The reference is cleared even if the thread did not clear it itself after Run returned.
        If mfrmReminders2 IsNot Nothing Then mfrmReminders2 = Nothing
    End Sub

    Private Shared Sub ServerThread(ByVal data As Object)
        Try
            ' The form is created on this thread, so it belongs to this thread's message loop.
            ' Assigning the WithEvents field attaches the Handles routines below. Settings are
            ' read from the Shared fields as they stand at this moment.
            mfrmReminders2 = New frmReminders2(msOwnerUid, mReminderSoundMode, msReminderSoundFile)

            ' Blocks until the form closes. Exceptions here and in the constructor are swallowed,
            ' leaving the field Nothing or stale.
            System.Windows.Forms.Application.Run(mfrmReminders2)
            mfrmReminders2 = Nothing
        Catch ex As Exception

        End Try
    End Sub

    '   The class shares the form's events
    Private Shared Sub mfrmReminders_DismissAll(Sender As Object, e As ReminderDismissAllEventArgs) Handles mfrmReminders2.DismissAll
        ' The event is re-raised on the form's thread once the form's button handler has ended (it
        ' keeps the form busy until then, and a subscriber on that thread calls the form back).
        DirectCast(Sender, Form).BeginInvoke(Sub() RaiseEvent DismissAll(Sender, e))
    End Sub

    Private Shared Sub mfrmReminders_DismissAndOpenItem(Sender As Object, e As ReminderItemEventArgs) Handles mfrmReminders2.DismissAndOpenItem
        DirectCast(Sender, Form).BeginInvoke(Sub() RaiseEvent DismissAndOpenItem(Sender, e))
    End Sub

    Private Shared Sub mfrmReminders_DismissItem(Sender As Object, e As ReminderItemEventArgs) Handles mfrmReminders2.DismissItem
        DirectCast(Sender, Form).BeginInvoke(Sub() RaiseEvent DismissItem(Sender, e))
    End Sub

    Private Shared Sub mfrmReminders_OpenItem(Sender As Object, e As ReminderItemEventArgs) Handles mfrmReminders2.OpenItem
        DirectCast(Sender, Form).BeginInvoke(Sub() RaiseEvent OpenItem(Sender, e))
    End Sub

    Private Shared Sub mfrmReminders_SnoozeItem(Sender As Object, e As ReminderItemEventArgs) Handles mfrmReminders2.SnoozeItem
        DirectCast(Sender, Form).BeginInvoke(Sub() RaiseEvent SnoozeItem(Sender, e))
    End Sub

End Class
End Namespace
