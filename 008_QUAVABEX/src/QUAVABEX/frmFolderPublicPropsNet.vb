' A dialog that shows a public folder's name, its creation and last-edit stamps and its access
' settings, all taken from a model passed to SetupForm. Editors can also rename the folder and
' pick read-only access with a checked list of users who keep full access. SetupForm must run
' first, since it stores the model in mModel and CopyFromForm compares the controls against it.
' Save fills the public properties and the UpdatedName and UpdatedAccess flags, and Cancel clears
' both flags. Either way the form only hides, so its properties can still be read.
Namespace QUAVABEX
Public Class frmFolderPublicPropsNet

    Public Property UpdatedName As Boolean
    Public Property UpdatedAccess As Boolean
    Public Property FolderName As String
    Public Property IsAccessReadOnly As Boolean
    Public Property AccessFullUserIDs As List(Of String)

    ''' <summary>
    ''' Both flags are reset here. When CanEdit is false, the access tab is removed, the rename
    ''' button is hidden, and Save is hidden with Cancel moved up into its place.
    ''' </summary>
    Public Sub SetupForm(ByVal model As DorvaZa.Folder.PublicEditGetResult)
        UpdatedName = False
        UpdatedAccess = False

        Me.Icon = My.Resources.ico101

        mModel = model

        With mModel

            If Not .CanEdit Then
                Me.TabControl1.TabPages.Remove(Me.TabPageAccessPublic)
            End If

            Me.lblName.Text = .Name
            Me.cmdEditName.Visible = .CanEdit

            Me.lblCreateDate.Text = ""
            Me.lblEditDate.Text = ""

            ' A year of 2000 or earlier counts as unset, and the edit stamp is shown only when the
            ' create stamp is. A leading zero is dropped from the time, so 09:05 PM shows as "9:05
            ' PM".
            If .CreateUTCDate.Year > 2000 Then
                Dim ldate = .CreateUTCDate.ToLocalTime
                Dim ctime = ldate.ToString("hh:mm tt")
                If ctime.StartsWith("0") Then ctime = ctime.Substring(1)
                Me.lblCreateDate.Text = ldate.ToString("D") & " at " & ctime & Environment.NewLine & "by " & gUserCache.GetFirstLast(.CreateUid)
                If .EditUTCDate.Year > 2000 Then
                    ldate = .EditUTCDate.ToLocalTime
                    ctime = ldate.ToString("hh:mm tt")
                    If ctime.StartsWith("0") Then ctime = ctime.Substring(1)
                    Me.lblEditDate.Text = ldate.ToString("D") & " at " & ctime & Environment.NewLine & "by " & gUserCache.GetFirstLast(.EditUid)
                End If
            End If

            ' An empty stamp also hides its companion label, so no caption is left without a
            ' value.
            If Me.lblCreateDate.Text.Length = 0 Then
                Me.lblCreateDate2.Visible = False
            End If
            If Me.lblEditDate.Text.Length = 0 Then
                Me.lblEditDate2.Visible = False
            End If

            If .CanEdit Then

                If .IsAccessReadOnly Then
                    optAccess1.Checked = True
                Else
                    optAccess0.Checked = True
                End If

                Me.lstAccessUsers.Items.Clear()
                ' Only enabled users are listed. A user starts checked when its ID is in the
                ' model's full-access list, and a Nothing list leaves every user unchecked.
                For Each user As AccNetCacheUser In gUserCache
                    If user.IsDisabled = False Then
                        Dim iref = Me.lstAccessUsers.Items.Add(New AccListBoxItem(user.GetFirstLast(False), user.UserID))
                        If Not .AccessFullUserIDs?.Find(Function(p) p = user.UserID) Is Nothing Then
                            Me.lstAccessUsers.SetItemChecked(iref, True)
                        End If
                    End If
                Next

            End If

            If Not .CanEdit Then
                cmdSave.Visible = False
                cmdCancel.Visible = True
                cmdCancel.Top = cmdSave.Top
            End If

        End With

    End Sub

    Private Sub cmdCancel_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdCancel.Click
        ' On Error Resume Next
        UpdatedName = False
        UpdatedAccess = False
        Me.Hide()
    End Sub

    Private Sub cmdEditName_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdEditName.Click
        ' On Error Resume Next
        Dim out = ""
        Dim refText = Me.lblName.Text
        ' A new name only changes the label; nothing is saved until CopyFromForm. A blank entry is
        ' refused and the label keeps its old text.
        If InBoxNew("", "Enter a new name:", refText, 100, out, Nothing, False) Then
            out = out.Trim
            If out.Length = 0 Then
                oaMsgBox(Me, "You must enter a value to make the change.", "")
            Else
                Me.lblName.Text = out
            End If
        End If
    End Sub


    Private Sub cmdSave_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdSave.Click
        ' On Error Resume Next
        If CopyFromForm() Then
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Returns False only after an exception has been shown, which keeps the dialog open.
    ''' </summary>
    Private Function CopyFromForm() As Boolean
        Try

            UpdatedName = False
            UpdatedAccess = False

            Me.FolderName = Me.lblName.Text.Trim

            If mModel.Name <> Me.FolderName Then
                UpdatedName = True
            End If

            Me.IsAccessReadOnly = optAccess1.Checked
            If mModel.IsAccessReadOnly <> Me.IsAccessReadOnly Then
                UpdatedAccess = True
            End If

            ' The full-access list is gathered only under read-only access and is Nothing
            ' otherwise. When the mode itself is unchanged, comparing the lists decides
            ' UpdatedAccess.
            Me.AccessFullUserIDs = Nothing
            If Me.IsAccessReadOnly Then
                Me.AccessFullUserIDs = New List(Of String)
                For Each aitem As AccListBoxItem In Me.lstAccessUsers.CheckedItems
                    Me.AccessFullUserIDs.Add(aitem.ItemKey)
                Next
                If Not UpdatedAccess Then
                    UpdatedAccess = CompareIDLists(mModel.AccessFullUserIDs, Me.AccessFullUserIDs)
                End If

            End If

            Return True

        Catch ex As Exception
            oaMsgBox(Me, ex.ToString, "")
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Returns True when the lists differ. With counts equal, each ID of ids1 must be found in
    ''' ids2, so {a,b} against {b,a} gives False and {a} against {a,b} gives True. A Nothing ids1
    ''' falls through to the ids2 check, so Nothing against an empty list gives False.
    ''' </summary>
    Private Function CompareIDLists(ids1 As List(Of String), ids2 As List(Of String)) As Boolean
        If ids1?.Count > 0 Then
            If ids1.Count = ids2.Count Then
                For Each id In ids1
                    If ids2.Find(Function(p) p = id) Is Nothing Then
                        Return True
                    End If
                Next
            Else
                Return True
            End If
        ElseIf ids2?.Count > 0 Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Set only by SetupForm and read by CopyFromForm.
    ''' </summary>
    Dim mModel As DorvaZa.Folder.PublicEditGetResult

End Class
End Namespace
