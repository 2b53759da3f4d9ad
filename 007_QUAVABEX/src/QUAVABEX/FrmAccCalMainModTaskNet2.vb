' Converts or copies a task into an appointment or all-day event at a chosen time through a web
' API call, after the user confirms. The busy state read at the start is handed back to CalBusyOff
' at the end. The main form reloads at its focus date only when the server reports the new item
' saved. The function returns 0 on success or when the user declines, or -101 after showing the
' error of any exception.
Option Strict On
Option Explicit On
Imports DorvaZa
Imports DorvaZa.CalItemTask
Imports OaApiClient.CalItemTask
Namespace QUAVABEX
Public Module FrmAccCalMainModTaskNet2

    Public Function MoveTaskToAppt(mainform As frmAccCalMain, sTaskID As String, dNewStartDate As Date, bIsAllDay As Boolean, bDoCopy As Boolean, Optional ByRef sNewApptID As String = Nothing) As Integer
        Dim lReturn As Integer
        Dim sErrorMsg As String = ""
        Dim bHadBusyOn As Boolean = mMainCal2.bCalBusyOn()
        '
        Try
            Dim sMsg As String
            ' All-day conversions keep only the day. Timed ones rebuild the value from day, hour
            ' and minute, so 9:47:30.5 becomes 9:47:00 and the prompt shows it as 9:47AM.
            If bIsAllDay Then
                dNewStartDate = dNewStartDate.Date
                sMsg = Environment.NewLine & "Convert the task to an all day event on " & dNewStartDate.ToString("MMMM d, yyyy") & "?"
            Else
                Dim dCheck As Date = dNewStartDate.Date
                dCheck = dCheck.AddHours(dNewStartDate.Hour)
                dNewStartDate = dCheck.AddMinutes(dNewStartDate.Minute)
                sMsg = Environment.NewLine & "Convert the task to an appointment on " & dNewStartDate.ToString("MMMM d, yyyy") & " at " & dNewStartDate.ToString("h:mmtt") & "?"
            End If
            '
            Dim bIsSaved As Boolean
            If modMsgBox.ShowMsgBoxYesNoSmall(mainform, sMsg, "Convert Task", True, False, False, False) Then
                Dim uTaskReq As New MoveToApptRequest
                With uTaskReq
                    .aid = ApiCredentials.gApiAid
                    .sid = ApiCredentials.gApiSid
                    .tzid = TimeZoneInfo.Local.Id
                    .TaskID = sTaskID
                    .IsAllDay = bIsAllDay
                    .DoCopy = bDoCopy
                    .NewStartDate = dNewStartDate
                End With
                Dim uParams As MoveToApptRequest = uTaskReq
                ' The start goes through the date-only helper for all-day events and through the
                ' date-time helper otherwise, matching the choice made for the prompt above.
                If bIsAllDay Then
                    uParams.NewStartDate = ApiDateHelper.NoTimezoneDateOnly(uParams.NewStartDate)
                Else
                    uParams.NewStartDate = ApiDateHelper.NoTimezoneDateTime(uParams.NewStartDate)
                End If
                '
                Dim uApiClient As New OaApiClient.CalItemTask.MoveToAppt(ApiHttpClient.gApiHttpClient)
                Dim uReturn As Integer = uApiClient.DoAction(uParams)
                ' A nonzero DoAction result is raised as an exception so that the Catch builds the
                ' message and the -101 return; sNewApptID is set only when a result object comes
                ' back.
                If uReturn <> 0 Then Throw New Exception(uApiClient.HttpError.Message)
                Dim uReturnObject As MoveToApptResult = uApiClient.ResultObject
                If uReturnObject IsNot Nothing Then
                    bIsSaved = uReturnObject.IsSaved
                    sNewApptID = uReturnObject.NewApptID
                End If
                '
                If bIsSaved Then
                    Dim dSelectedDate As Date = mainform.calTrio.FocusDate
                    mainform.LoadData(dSelectedDate, True, False, False, False, False, False, False, False, False, False, False, False)
                End If
            End If
        Catch z As Exception
            lReturn = -101
            sErrorMsg = "Error in MoveTaskToAppt" & Environment.NewLine & z.ToString
        End Try
        '
        If Not String.IsNullOrWhiteSpace(sErrorMsg) Then oaMsgBox(mainform, sErrorMsg)
        mMainCal2.CalBusyOff(bHadBusyOn)
        Return lReturn
    End Function
End Module
End Namespace
