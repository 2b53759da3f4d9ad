' Fills a combo box with AccListBoxItem entries: the current user when asked for, then the users
' listed in gCurrentUser.ProxyToUsers. It then selects the entry whose key equals a default user
' id. If there is no match, or the id fails the GUID check, the first entry is selected. The
' return value is -1 only when an error occurs. Otherwise nothing is assigned to it, so it returns
' 0.
Option Strict On
Option Explicit On

Namespace QUAVABEX
Friend Module modLoadProxies
    Public Function LoadProxies3(ByVal cbo As ComboBox, ByVal bIncludeCurrentUser As Boolean, ByVal sDefaultUid As String, ByVal bLoadDisabledUsers As Boolean) As Integer

        On Error GoTo ErrorHandler

        Dim uUser As AccNetCacheUser
        Dim i As Integer
        Dim lListCount As Integer
        Dim idx As Integer
        Dim uItem As AccListBoxItem
        Dim sItemKey As String
        Dim sFullName As String

        cbo.Items.Clear()

        If bIncludeCurrentUser Then
            sItemKey = gCurrentUser.UserID
            sFullName = gCurrentUser.GetFirstLast
            ' The list count taken before the Add is the position the new item will take, here
            ' always 0.
            cbo.Items.Add(New AccListBoxItem(sFullName, cbo.Items.Count, sItemKey))
        End If

        If gCurrentUser.ProxyToUsersCount > 0 Then
            For Each uUser In gCurrentUser.ProxyToUsers
                ' Disabled proxy users are left out unless bLoadDisabledUsers is True.
                If bLoadDisabledUsers OrElse uUser.IsDisabled = False Then
                    sItemKey = uUser.UserID
                    sFullName = uUser.GetFirstLast(True)
                    cbo.Items.Add(New AccListBoxItem(sFullName, cbo.Items.Count, sItemKey))
                End If
            Next
        End If

        lListCount = cbo.Items.Count
        If lListCount > 0 Then
            idx = 0
            ' The key search runs only when sDefaultUid passes the helper's GUID check with the
            ' "B" format. Otherwise idx stays 0.
            If AccGuidHelper.IsValidGuidAndNotNullGuid(sDefaultUid, "B") Then
                For i = 0 To lListCount - 1
                    uItem = CType(cbo.Items.Item(i), AccListBoxItem)
                    If uItem.ItemKey = sDefaultUid Then
                        idx = i
                        Exit For
                    End If
                Next
            End If
            ' Setting SelectedIndex fires the combo box's SelectedIndexChanged event during
            ' loading.
            cbo.SelectedIndex = idx
        End If

ExitProc:
        On Error Resume Next
        Exit Function

ErrorHandler:
        ' The combo box may be left partly filled when an error stops the loading.
        LoadProxies3 = -1
        Resume ExitProc
    End Function

End Module
End Namespace
