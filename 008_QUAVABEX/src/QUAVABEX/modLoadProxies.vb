' Fills a combo box with the users the current user may act for: optionally the current user
' first, then each proxy user, skipping disabled ones unless asked. Each item carries its list
' position and user ID. The item whose ID matches the default GUID is selected, otherwise the
' first.
Namespace QUAVABEX
Module modLoadProxies
    Public Function LoadProxies3(cbo As System.Windows.Forms.ComboBox, ByVal bIncludeCurrentUser As Boolean, ByVal sDefaultUid As String, ByVal bLoadDisabledUsers As Boolean) As Integer
        On Error GoTo handler

        Dim sUserID As String
        Dim vUserName As String
        Dim nrc As Integer = 0

        'dropdown list fields:
        cbo.Items.Clear()
        If bIncludeCurrentUser Then
            sUserID = gCurrentUser.UserID
            vUserName = gCurrentUser.GetFirstLast

            ' cbo.Items.Count before the Add equals the new item's index, so each stored position
            ' matches the list order.
            cbo.Items.Add(New AccListBoxItem(vUserName, cbo.Items.Count, sUserID))
        End If
        If gCurrentUser.ProxyToUsersCount > 0 Then
            For Each prxy As AccNetCacheUser In gCurrentUser.ProxyToUsers
                If bLoadDisabledUsers OrElse prxy.IsDisabled = False Then
                    sUserID = prxy.UserID
                    vUserName = prxy.GetFirstLast(True)
                    'want logged in person to be first in list
                    cbo.Items.Add(New AccListBoxItem(vUserName, cbo.Items.Count, sUserID))
                End If
            Next
        End If

        Dim ix As Integer = cbo.Items.Count - 1


        ' Example: the current user plus two enabled proxies gives ix = 2. A default ID matching
        ' the second proxy selects index 2, while an invalid or unmatched ID selects 0. An empty
        ' list leaves the selection untouched.
        If ix >= 0 Then
            Dim iactual As Integer = 0
            If IsValidGuidAndNotNullGuid(sDefaultUid, "B") Then
                For i As Integer = 0 To ix
                    Dim li As AccListBoxItem = cbo.Items(i)
                    If li.ItemKey = sDefaultUid Then
                        iactual = i
                        Exit For
                    End If
                Next
            End If

            cbo.SelectedIndex = iactual
        End If

cleanup:
        On Error Resume Next
        LoadProxies3 = nrc
        Exit Function
handler:
        nrc = -1                'we are having this UNable to load dropdown error and I cannot figure out why (not thru err handler) 2/18/22
        Resume cleanup
    End Function
End Module
End Namespace
