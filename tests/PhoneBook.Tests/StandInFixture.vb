Imports QUAVABEX

''' <summary>
''' Starts the web API stand-in (stubs/ApiServer) in this process and logs in as its "admin" user
''' the way the phone book's start does (AccLogin4.LoginWeb with a default login, so no dialog is
''' shown).
''' </summary>
Public Class StandInFixture
    Implements IDisposable

    Public Const Account As String = "demo"
    Public Const AdminUser As String = "admin"
    Public Const Password As String = "demo1234"

    Public Sub New()
        StandInServer.Start()
        Assert.Equal(0, AccLogin4.LoginWeb(101, 0, False, Account, AdminUser, Password, True, False, "", False, 1, False))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        AccLogin4.LogoutWeb()
    End Sub
End Class

<CollectionDefinition("StandIn")>
Public Class StandInCollection
    Implements ICollectionFixture(Of StandInFixture)
End Class
