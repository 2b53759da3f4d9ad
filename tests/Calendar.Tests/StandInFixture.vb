<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the web API stand-in (stubs/ApiServer) in this process and logs in as its "admin" user
''' the way the calendar does at its start (AccLogin4.LoginWeb with a default login, so no dialog is
''' shown).
''' </summary>
Public Class StandInFixture
    Implements IDisposable

    Public Const Account As String = "demo"
    Public Const AdminUser As String = "admin"
    Public Const BobUser As String = "bob"
    Public Const Password As String = "demo1234"

    Public ReadOnly Property BobUid As String

    Public Sub New()
        StandInServer.Start()
        LogIn(AdminUser)
        BobUid = ApiServer.Db.Acc.Users.First(Function(u) u.UserName = BobUser).UserID
    End Sub

    ''' <summary>
    ''' The calendar's own login: 0 on success, and the session then fills ApiCredentials.
    ''' </summary>
    Public Function LogIn(ByVal sUser As String) As Integer
        Return AccLogin4.LoginWeb(101, 0, False, Account, sUser, Password, True, False, "", False, 1, False)
    End Function

    ''' <summary>
    ''' Stores a timed appointment through the calendar's own new-appointment calls.
    ''' </summary>
    Public Function NewAppt(ByVal dStart As Date, ByVal sSubject As String, Optional ByVal sAssignTo As String = "") As String
        Dim sError As String = ""
        ' As the main form does, the new item goes to the calendar shown (here the user's own).
        If sAssignTo.Length = 0 Then sAssignTo = ApiCredentials.gApiUid
        Dim model = ApiCalEditApptNew.GetNewAppt(False, dStart, 60, sAssignTo, sSubject, "", "", sError)
        Assert.True(model IsNot Nothing, sError)
        model.Subject = sSubject
        Dim result = ApiCalEditApptNew.SaveNewAppt(model, sError)
        Assert.True(result IsNot Nothing, sError)
        Return result.ApptID
    End Function

    ''' <summary>
    ''' The logged-in user's calendar settings, read from the server as the calendar does.
    ''' </summary>
    Public Function Settings() As AccCalUserSettingsNet
        Dim s As New AccCalUserSettingsNet With {.UserID = ApiCredentials.gApiUid}
        Assert.Equal(0, s.GetSettings())
        Return s
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        AccLogin4.LogoutWeb()
    End Sub
End Class

<CollectionDefinition("StandIn")>
Public Class StandInCollection
    Implements ICollectionFixture(Of StandInFixture)
End Class
