' A modal dialog that lets the user choose a new owner ID. SetupForm must run before the form is
' shown. It fills a proxy combo box and a user list box, and keeps each entry's ID in a parallel
' string array. Each list item stores its array index in ItemData. OK and Cancel set bContinue and
' NewOwnerUid and then only hide the form, so the caller reads those two fields afterward.
Option Strict Off
Option Explicit On
Namespace QUAVABEX
Public Class frmSetOwner
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This is the dialog result. SetupForm clears it, only OK sets it to True, and Cancel sets it
    ''' to False and empties NewOwnerUid.
    ''' </summary>
    Public bContinue As Boolean
    Public NewOwnerUid As String

    ' cache lists
    Private sProxies() As String
    ''' <summary>
    ''' Holds the number of filled slots in sProxies. The array is grown one slot at a time with
    ''' ReDim Preserve, so entry i matches the combo item whose ItemData is i.
    ''' </summary>
    Private lProxiesCount As Integer

    Private sUsers() As String
    Private lUsersCount As Integer
    ''' <summary>
    ''' Entering a list checks its radio button, so OK reads from the list the user was working in.
    ''' </summary>
    Private Sub cboProxies_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboProxies.Enter
        On Error Resume Next
        optOwner2.Checked = True
    End Sub
    Private Sub lstUsers_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstUsers.Enter
        On Error Resume Next
        optOwner3.Checked = True
    End Sub
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        On Error Resume Next
        bContinue = False
        NewOwnerUid = ""
        Me.Hide()
    End Sub
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        On Error Resume Next
        bContinue = True

        If optOwner0.Checked = True Then
            NewOwnerUid = gCurrentUser.UserID
        ElseIf optOwner1.Checked = True Then
            NewOwnerUid = "{00000000-0000-0000-0000-000000000100}"
        ElseIf optOwner2.Checked = True Then
            Dim item As AccListBoxItem
            ' If nothing is selected, NewOwnerUid is not assigned here and keeps whatever value it
            ' held before this click.
            If cboProxies.SelectedIndex >= 0 And cboProxies.SelectedIndex < cboProxies.Items.Count Then
                item = cboProxies.SelectedItem
                NewOwnerUid = sProxies(item.ItemData)
            End If

        ElseIf optOwner3.Checked = True Then
            Dim item As AccListBoxItem
            If lstUsers.SelectedIndex >= 0 And lstUsers.SelectedIndex < lstUsers.Items.Count Then
                item = lstUsers.SelectedItem
                NewOwnerUid = sUsers(item.ItemData)
            End If
        Else
            NewOwnerUid = ""
        End If
        Me.Hide()
    End Sub
    Public Sub SetupForm(ByVal sCurrentOwnerUid As String)
        On Error Resume Next
        Dim s As String
        Dim sTemp As String = ""

        ' Reset here so that a form closed without OK still reports False.
        bContinue = False
        Me.Icon = My.Resources.ico101

        'proxied to users list
        cboProxies.Items.Clear()
        lProxiesCount = 0
        If gCurrentUser.ProxyToUsersCount() > 0 Then
            For Each puser As AccNetCacheUser In gCurrentUser.ProxyToUsers
                sTemp = puser.UserID
                ' Skips the current owner and the fixed GUID. For example, with proxies A, B and C
                ' where B is the current owner, sProxies becomes {A, C} and the combo items carry
                ' ItemData 0 and 1.
                If sCurrentOwnerUid <> sTemp And sTemp <> "{00000000-0000-0000-0000-000000000100}" Then
                    'do not display default user and the current owner by me
                    ReDim Preserve sProxies(lProxiesCount)
                    sProxies(lProxiesCount) = sTemp
                    cboProxies.Items.Add(New AccListBoxItem(puser.GetFirstLast(False), lProxiesCount))
                    lProxiesCount += 1
                End If

            Next
        End If

        ' With no eligible proxies, the option and the combo are disabled, so OK cannot read an
        ' empty array.
        If lProxiesCount = 0 Then
            optOwner2.Enabled = False
            cboProxies.Enabled = False
        Else
            cboProxies.SelectedIndex = 0
        End If

        ' other users loop for listbox

        lstUsers.Items.Clear()
        lUsersCount = 0
        Dim lCtr As Integer
        ' gUserCache is walked from 1 to Count. Disabled users and blank IDs are skipped.
        For lCtr = 1 To gUserCache.Count
            If gUserCache(lCtr).IsDisabled = False Then
                sTemp = gUserCache(lCtr).UserID
                If sTemp.Length > 0 Then
                    'do not display default user, current owner by me, and me
                    If sCurrentOwnerUid <> sTemp And sTemp <> "{00000000-0000-0000-0000-000000000100}" And sTemp <> gCurrentUser.UserID Then

                        'add to string array and add to user list

                        ReDim Preserve sUsers(lUsersCount)
                        sUsers(lUsersCount) = sTemp

                        s = gUserCache(lCtr).GetFirstLast(False)

                        lstUsers.Items.Add(New AccListBoxItem(s, lUsersCount))

                        lUsersCount += 1
                    End If
                End If
            End If
        Next lCtr

        If lUsersCount = 0 Then
            optOwner3.Enabled = False
            lstUsers.Enabled = False
        Else
            lstUsers.SelectedIndex = 0
        End If

        ' Checks the first enabled option in the order 0 through 3, so a disabled list is never
        ' preselected.
        If optOwner0.Enabled = True Then
            optOwner0.Checked = True
        ElseIf optOwner1.Enabled = True Then
            optOwner1.Checked = True
        ElseIf optOwner2.Enabled = True Then
            optOwner2.Checked = True
        ElseIf optOwner3.Enabled = True Then
            optOwner3.Checked = True
        End If

    End Sub
End Class
End Namespace
