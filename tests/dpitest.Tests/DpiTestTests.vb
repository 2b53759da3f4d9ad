Imports Microsoft.Win32

Public Class DpiTestTests

    ' The key the phone book reads (008 ContactEditForm_DpiTest).
    Private Const cKeyName = "Software\Contoso Works\Office Accelerator\IsDpiFriendly"

    <Fact>
    Public Sub PhoneBookReadsTheValueDpitestWrites()
        ' A value neither "1" nor "0" is left where the phone book reads; dpitest, started by the
        ' phone book's own code, has to replace it with its result.
        Using oKey = Registry.CurrentUser.CreateSubKey(cKeyName)
            oKey.SetValue("IsDpiFriendly", "unset")
        End Using

        Dim bFriendly = QUAVABEX.ContactEditForm_DpiTest.DpiFriendly()

        Using oKey = Registry.CurrentUser.OpenSubKey(cKeyName)
            Dim sValue = CStr(oKey.GetValue("IsDpiFriendly"))
            Assert.Contains(sValue, {"0", "1"})
            Assert.Equal(sValue = "1", bFriendly)
        End Using
    End Sub

End Class
