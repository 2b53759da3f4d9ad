<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The calendar's side of the stand-in fixture: its second user and the items its tests start from.
''' </summary>
Partial Public Class StandInFixture
    Public Const BobUser As String = "bob"

    Public ReadOnly Property BobUid As String
        Get
            Return ApiServer.Db.Acc.Users.First(Function(u) u.UserName = BobUser).UserID
        End Get
    End Property

    ''' <summary>
    ''' The fixture, logged in again as "admin" where a test before ended logged out.
    ''' </summary>
    Public Function LoggedIn() As StandInFixture
        If ApiCredentials.gApiUid Is Nothing OrElse Not AccLogin4.gCurrentUser.LoggedIn Then
            Assert.Equal(0, LogIn(AdminUser))
        End If
        Return Me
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
    ''' A phone-book contact of the stand-in (the calendar makes none itself); its entry id.
    ''' </summary>
    Public Function NewContact(ByVal sFirst As String, ByVal sLast As String) As String
        Dim c = ApiServer.Pb.[New](ApiServer.Db.Session(ApiCredentials.gApiSid))
        c.Name = New DorvaZa.Contact.NameItem With {.First = sFirst, .Last = sLast, .Company = ""}
        Return c.EntryID
    End Function

    ''' <summary>
    ''' The logged-in user's calendar settings, read from the server as the calendar does.
    ''' </summary>
    Public Function Settings() As AccCalUserSettingsNet
        Dim s As New AccCalUserSettingsNet With {.UserID = ApiCredentials.gApiUid}
        Assert.Equal(0, s.GetSettings())
        Return s
    End Function
End Class
