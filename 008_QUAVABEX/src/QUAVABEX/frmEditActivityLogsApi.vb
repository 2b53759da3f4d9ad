' Shows one contact's activity log entries in a three-column grid and lets the user add or delete
' entries through the contact-log API. SetupForm must run first. It stores the contact and log
' list, which the button handlers then change in place before redrawing the grid with LoadList.
' Add and delete each get the user's input or confirmation from a frmLogNet dialog and send a
' request built from the shared ApiCredentials values. A successful add or delete sets IsChanged.
' The close and edit-contact buttons hide the form rather than close it, so the caller can still
' read IsChanged and DoEditContact afterwards.
Imports System.Collections.Generic
Imports OaApiClient
Imports DorvaZa
Imports DorvaZa.Contact
Imports DorvaZa.ContactLog

Namespace QUAVABEX
Public Class frmEditActivityLogsApi

    ''' <summary>
    ''' Sets the array sizes in ColumnValues and SetColumns, so it must match the number of headers
    ''' and values assigned there.
    ''' </summary>
    Const mcColumnCount As Integer = 3

    ''' <summary>
    ''' Fixed-width and ordered from year down to second, so ordinary string order matches time
    ''' order; LoadList relies on this to find the newest row.
    ''' </summary>
    Const mcDateFormat As String = "yyyy-MM-dd HH:mm:ss"

    ''' <summary>
    ''' Set to True only after the API accepts an add or a delete, so the caller knows the log list
    ''' has been modified.
    ''' </summary>
    Public Property IsChanged As Boolean
    ''' <summary>
    ''' Set to True only by the edit-contact button when the contact's rights allow editing its
    ''' info.
    ''' </summary>
    Public Property DoEditContact As Boolean
    Dim msMyUid As String
    Dim mContact As DorvaZa.Contact.EditGetResult
    Dim mLogs As DorvaZa.ContactLog.GetListResult

    ''' <summary>
    ''' Resets both flags so a reused form instance does not report a previous session's result; any
    ''' error in this setup is skipped and loading continues.
    ''' </summary>
    Public Sub SetupForm(uContact As DorvaZa.Contact.EditGetResult, uLogs As DorvaZa.ContactLog.GetListResult)
        On Error Resume Next

        IsChanged = False
        DoEditContact = False
        Me.Icon = My.Resources.ico101
        msMyUid = ApiCredentials.gApiUid

        mContact = uContact
        mLogs = uLogs

        lblHeading.Text = "Activity Log for " & ApiContactNameItem.FormatFirstLastOrCompany(uContact.Name)

        Call LoadList()
    End Sub

    Private Sub cmdCreateNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCreateNew.Click
        On Error Resume Next

        Dim doAdd As Boolean
        Dim sItemText As String
        doAdd = False
        sItemText = ""

        ' The dialog's results are copied into locals before Using disposes the form.
        Using frmAdd As New frmLogNet
            With frmAdd
                .SetupNewLog()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                .ShowDialog(Me)

                If .IsOK = True Then
                    doAdd = True
                    sItemText = .ItemText
                End If
            End With
        End Using

        If doAdd = True Then
            Dim request = New DorvaZa.ContactLog.AddRequest()
            request.aid = ApiCredentials.gApiAid
            request.sid = ApiCredentials.gApiSid
            request.tzid = TimeZoneInfo.Local.Id
            request.EntryID = mContact.EntryID
            request.Description = sItemText
            With New OaApiClient.ContactLog.Add(ApiHttpClient.gApiHttpClient)
                ' A nonzero result means the HTTP call failed; a zero result can still carry a
                ' permission-denied answer.
                If .DoAction(request) <> 0 Then
                    MAIN1.oaMsgBox(Me, .HttpError.Message, "")
                Else
                    Dim results = .ResultObject
                    If results.PermissionDenied Then
                        MAIN1.oaMsgBox(Me, "Permission denied", "")
                    Else
                        Me.IsChanged = True
                        ' A contact with no entries may arrive with no list, so one is created
                        ' before the new item is appended.
                        If mLogs.ContactLogs Is Nothing Then mLogs.ContactLogs = New List(Of ContactLogItem)
                        mLogs.ContactLogs.Add(results.Item)
                        Call LoadList()
                    End If
                End If

            End With
        End If

        rbGrid1.Focus()
    End Sub

    Private Sub cmdDone_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        DoEditContact = False
        Me.Hide()
    End Sub

    Private Sub cmdEditContact_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEditContact.Click
        If mContact.Rights.CanEditInfo Then
            DoEditContact = True
            Me.Hide()
        Else
            MAIN1.oaMsgBox(Me, "You do not have permission to edit the contact.", "")
        End If
    End Sub

    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
        On Error Resume Next

        ' Finds the entry whose RecordID matches the selected row's key; gives Nothing when no row
        ' is selected or the key has no match.
        Dim logItem As ContactLogItem = ApiContactLog.ItemFromRecordID(mLogs, rbGrid1.SelectedKey())
        If logItem Is Nothing Then
            MAIN1.oaMsgBox(Me, "You must select a valid item to delete.", "")
        End If

        ' Both the no-selection case and the missing-rights case clear logItem, and doDelete then
        ' stays False, so no request is sent.
        If logItem IsNot Nothing AndAlso mContact.Rights.CanEditNonInfo = False Then
            logItem = Nothing
            MAIN1.oaMsgBox(Me, "You do not have permission to delete the selected item.", "")
        End If

        Dim doDelete As Boolean

        If logItem IsNot Nothing Then
            Using frmDel As New frmLogNet
                frmDel.ItemText = logItem.Description
                With frmDel
                    frmDel.SetupDeleteLog()
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                    .ShowDialog(Me)

                    doDelete = .IsOK
                End With
            End Using
        End If

        If doDelete Then
            Dim request = New DorvaZa.ContactLog.DeleteRequest()
            request.aid = ApiCredentials.gApiAid
            request.sid = ApiCredentials.gApiSid
            request.tzid = TimeZoneInfo.Local.Id
            request.RecordID = logItem.RecordID
            With New OaApiClient.ContactLog.Delete(ApiHttpClient.gApiHttpClient)
                If .DoAction(request) <> 0 Then
                    MAIN1.oaMsgBox(Me, .HttpError.Message, "")
                Else
                    Dim results = .ResultObject
                    If results.PermissionDenied Then
                        MAIN1.oaMsgBox(Me, "Permission denied", "")
                    Else
                        Me.IsChanged = True
                        ' Removes the item that ItemFromRecordID returned, keeping the local list
                        ' in step with the server without reloading it.
                        mLogs.ContactLogs.Remove(logItem)
                        Call LoadList()
                    End If
                End If
            End With
        End If

        rbGrid1.Focus()
    End Sub

    Private Sub frmEditActivityLogs_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
        On Error Resume Next
        rbGrid1.MaximizeColumn(-1)
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from mLogs and selects the row with the greatest date text, which is the
    ''' newest entry. Returns 0 on success and -21 if an error jumps to the handler.
    ''' </summary>
    Private Function LoadList(Optional ByVal sSelectKey As String = "") As Integer
        On Error GoTo ErrorHandler

        Call SetColumns()

        ' With no list or no items, the null-conditional comparison is not True, so the grid is
        ' left cleared, showing only headers.
        If mLogs?.ContactLogs?.Count > 0 Then
            rbGrid1.BeginLoading()

            Dim sRecID$ = ""
            Dim sMaxText$ = ""
            Dim sRowText As String()

            For Each conLog In mLogs.ContactLogs
                Dim rowRecID = conLog.RecordID
                ColumnValues(conLog, sRowText)

                If sRecID.Length = 0 Then
                    sMaxText = sRowText(0)
                    sRecID = rowRecID
                ElseIf StrComp(sMaxText, sRowText(0), CompareMethod.Text) <= 0 Then
                    sMaxText = sRowText(0)
                    sRecID = rowRecID
                End If

                rbGrid1.AddRow(rowRecID, sRowText)
            Next

            If sRecID.Length > 0 Then
                rbGrid1.SelectRow(sRecID)
            End If

            rbGrid1.EndLoading()
        End If

Done:
        On Error Resume Next
        Return LoadList

ErrorHandler:
        LoadList = -21
        Resume Done
    End Function

    ''' <summary>
    ''' Fills sColumns by reference with the date, user and description for one entry; returns 0, or
    ''' -3 on error.
    ''' </summary>
    Private Function ColumnValues(ByVal obj As ContactLogItem, ByRef sColumns() As String) As Integer
        On Error GoTo ErrorHandler

        ReDim sColumns(mcColumnCount - 1)
        ' Stored in UTC and shown in the machine's local time.
        sColumns(0) = obj.CreateUtcDate.ToLocalTime.ToString(mcDateFormat)
        sColumns(1) = obj.CreateUserName
        Dim sDescription = obj.Description.Replace(vbTab, " ")
        If sDescription.Contains(Environment.NewLine) Then
            ' Runs of blank lines are collapsed, then each line break becomes a slash. For
            ' example, "a", three breaks, "b" gives "a/b". A run of five breaks still leaves "//".
            sDescription = sDescription.Replace(Environment.NewLine & Environment.NewLine & Environment.NewLine, Environment.NewLine).Replace(Environment.NewLine & Environment.NewLine, Environment.NewLine).Replace(Environment.NewLine, "/")
        End If
        sColumns(2) = sDescription.Trim

Done:
        On Error Resume Next
        Return ColumnValues

ErrorHandler:
        ColumnValues = -3
        Resume Done
    End Function

    ''' <summary>
    ''' Clears the grid, then defines the three headers and their widths and sorts by the date
    ''' column; returns the grid's SetColumns result.
    ''' </summary>
    Private Function SetColumns() As Integer
        On Error Resume Next

        Dim sColumnHead(mcColumnCount - 1) As String
        Dim iColumnWidth(mcColumnCount - 1) As Integer

        sColumnHead(0) = "Date Created"
        sColumnHead(1) = "Created by"
        sColumnHead(2) = "Description"

        iColumnWidth(0) = 140
        iColumnWidth(1) = 125
        iColumnWidth(2) = 150

        rbGrid1.Clear()
        SetColumns = rbGrid1.SetColumns(mcColumnCount, sColumnHead, iColumnWidth, True)
        rbGrid1.SortBy(0, False)
    End Function

End Class
End Namespace
