' Two calendar actions launched from the main form: converting or copying an appointment into a
' task on a chosen day through a web API call, and starting the repeat-appointment helper for an
' existing appointment. Both read the busy state first and hand it back to mMainCal2.CalBusyOff at
' the end, so the earlier state is restored on every path. Both reload the main form's data at its
' focus date only when the server or helper reports the item saved. Both return 0 on success or
' when the user declines, or -101 on an exception after showing the error in a message box.
Option Strict On
Option Explicit On
Imports DorvaZa
Imports DorvaZa.CalItemAppt
Imports OaApiClient.CalItemAppt
Namespace QUAVABEX
Public Module FrmAccCalMainModApptNet2

    Public Function MoveApptToTask(mainform As frmAccCalMain, sApptID As String, dNewStartDate As Date, bDoCopy As Boolean, Optional ByRef sNewTaskID As String = Nothing) As Integer
        Dim lReturn As Integer
        Dim sErrorMsg As String = ""
        Dim bHadBusyOn As Boolean = mMainCal2.bCalBusyOn()
        '
        Try
            Dim bIsSaved As Boolean
            '
            dNewStartDate = dNewStartDate.Date
            Dim sMsg As String = Environment.NewLine & "Convert the item to a task on " & dNewStartDate.ToString("MMMM d, yyyy") & "?"
            If modMsgBox.ShowMsgBoxYesNoSmall(mainform, sMsg, "Convert Appointment/All Day Event", True, False, False, False) Then
                Dim uApptReq As New MoveToTaskRequest
                With uApptReq
                    .aid = ApiCredentials.gApiAid
                    .sid = ApiCredentials.gApiSid
                    .tzid = TimeZoneInfo.Local.Id
                    .ApptID = sApptID
                    .DoCopy = bDoCopy
                    .NewStartDate = ApiDateHelper.NoTimezoneDateOnly(dNewStartDate)
                End With
                Dim uParams As MoveToTaskRequest = uApptReq
                '
                Dim uApiClient As New OaApiClient.CalItemAppt.MoveToTask(ApiHttpClient.gApiHttpClient)
                Dim uReturn As Integer = uApiClient.DoAction(uParams)
                If uReturn <> 0 Then Throw New Exception(uApiClient.HttpError.Message)
                Dim uReturnObject As MoveToTaskResult = uApiClient.ResultObject
                ' sNewTaskID is set only when a result object comes back; otherwise the caller's
                ' value is left as passed.
                If uReturnObject IsNot Nothing Then
                    bIsSaved = uReturnObject.IsSaved
                    sNewTaskID = uReturnObject.NewTaskID
                End If
                '
                If bIsSaved Then
                    Dim dSelectedDate As Date = mainform.calTrio.FocusDate
                    mainform.LoadData(dSelectedDate, True, False, False, False, False, False, False, False, False, False, False, False)
                End If
            End If
        Catch z As Exception
            lReturn = -101
            sErrorMsg = "Error in MoveApptToTask" & Environment.NewLine & z.ToString
        End Try
        '
        If Not String.IsNullOrWhiteSpace(sErrorMsg) Then oaMsgBox(mainform, sErrorMsg)
        mMainCal2.CalBusyOff(bHadBusyOn)
        Return lReturn
    End Function

    Public Function RepeatApptNet(mainform As frmAccCalMain, sApptID As String) As Integer
        Dim lReturn As Integer
        Dim bHadBusyOn As Boolean = mMainCal2.bCalBusyOn()
        '
        Try
            mainform.rbWebCat.Visible = False
            mainform.Activate()
            Dim oNewRepeat As New CalRepeatApptNewHelper
            lReturn = oNewRepeat.NewRepeatAppt(mainform, sApptID, AccCalGlobalsNet.gCalUserSettings.StartOnMonday)
            ' A nonzero helper code shows the helper's own ErrorDescription and is returned
            ' unchanged; the data reload happens only on a zero code with a saved repeat.
            If lReturn <> 0 Then
                mMainCal2.oaMsgBox(mainform, oNewRepeat.ErrorDescription)
            ElseIf oNewRepeat.IsSaved Then
                Dim dSelectedDate As Date = mainform.calTrio.FocusDate
                mainform.LoadData(dSelectedDate, True, False, False, False, False, False, False, False, False, False, False, False)
            End If
        Catch z As Exception
            lReturn = -101
            mMainCal2.oaMsgBox(mainform, "Error in RepeatApptNet" & Environment.NewLine & z.ToString)
        End Try
        '
        mMainCal2.CalBusyOff(bHadBusyOn)
        Return lReturn
    End Function
End Module
End Namespace
