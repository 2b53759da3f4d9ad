' Runs the edit dialog for one appointment. It loads the appointment, adds feature switches and
' display settings, fetches the assignee's active categories, shows CalEditApptForm, then deletes
' or saves as the form recorded on the model. EditAppt clears its public result properties at the
' start of each call and fills them as it goes, so callers read them only after it returns. The
' Do* flags do no work themselves; they tell the caller which follow-up step to run.
Imports QUAVABEX.FormModels

Namespace QUAVABEX
Public Class CalEditApptHelper
    Public Property ErrorDescription As String
    Public Property IsSaved As Boolean
    Public Property IsDeleted As Boolean
    Public Property DoReassign As Boolean

    Public Property DoRepeatNew As Boolean 'True if caller should open the repeatF form
    Public Property DoRepeatEditEndDate As Boolean 'True if caller should open the repeatF form in edit end date mode only
    Public Property DoRepeatUndo As Boolean 'True if caller should run the RepeatUndoHelper
    Public Property DoRepeatDelete As Boolean 'True if caller should run the RepeatDeleteHelper

    Public Property ApptID As String
    Public Property RepeatID As String
    Public Property OldStartDate As DateTime
    Public Property NewStartDate As DateTime

    ''' <summary>
    ''' Returns 0 on success, -101 when loading, saving or deleting fails, the form's own code when
    ''' SetupForm fails, and -512 when any exception is thrown; ErrorDescription holds the text in
    ''' each failure case.
    ''' </summary>
    Public Function EditAppt(uParentForm As Form, sApptID As String, bEnableReassignOption As Boolean, bEnableRepeatOption As Boolean, Optional bShow24HourClock As Boolean = False, Optional iDefaultApptDuration As Integer = 30) As Integer
        Try
            ErrorDescription = ""
            IsSaved = False
            IsDeleted = False

            DoReassign = False

            DoRepeatNew = False
            DoRepeatDelete = False
            DoRepeatEditEndDate = False
            DoRepeatUndo = False

            ApptID = ""

            Dim mModel As CalEditAppt = GetModel(sApptID, bEnableReassignOption, bEnableRepeatOption, bShow24HourClock, iDefaultApptDuration)
            If mModel Is Nothing Then
                Return -101
            End If

            Dim mCatList As List(Of CalCatItem) = GetActiveCatList(mModel.AssignedToUid)

            ApptID = mModel.ApptID
            RepeatID = mModel.RepeatID
            OldStartDate = mModel.StartDate
            NewStartDate = mModel.StartDate

            Using oForm As New CalEditApptForm
                Dim iRet As Integer

                iRet = oForm.SetupForm(mModel, mCatList)
                If iRet <> 0 Then
                    ErrorDescription = oForm.ErrorDescription
                    Return iRet
                End If
                oForm.ShowDialog(uParentForm)

                If mModel.Result_Delete = True Then
                    ' Delete returns at once, so a deleted appointment never sets IsSaved,
                    ' DoReassign or any repeat flag; DeleteAppt writes its error text back into
                    ' ErrorDescription through the ByRef parameter.
                    Return DeleteAppt(mModel.ApptID, ErrorDescription)
                End If

                If mModel.Result_Save = True Then
                    ' SaveModel returns 0 without saving when nothing changed, leaving IsSaved
                    ' False and NewStartDate equal to OldStartDate.
                    iRet = SaveModel(mModel)
                    If IsSaved = True Then
                        NewStartDate = mModel.StartDate
                    End If
                End If

                ' iRet is still the 0 from SetupForm when the dialog was closed without saving, so
                ' the reassign and repeat flags are copied even when nothing was saved, but never
                ' after a failed save.
                If iRet = 0 Then
                    DoReassign = (bEnableReassignOption = True AndAlso mModel.Result_Reassign = True)

                    'Repeating appointment options (optionally enabled by the calling routine)
                    If bEnableRepeatOption = True Then
                        ' Repeat flags need both the caller's option and the account feature
                        ' switch; with either off, all four stay False.
                        If AccLogin4.gFeatureStatus.IsRepeatEventDisabled = False Then
                            DoRepeatNew = mModel.Result_RepeatNew
                            DoRepeatDelete = mModel.Result_RepeatDelete

                            DoRepeatEditEndDate = mModel.Result_RepeatEditEndDate
                            DoRepeatUndo = mModel.Result_RepeatUndo
                        End If
                    End If
                End If

                Return iRet

            End Using

        Catch ex As Exception
            ErrorDescription = "EditAppt Error: " & ex.ToString
            Return -512
        End Try
    End Function

    Private Function GetModel(sApptID As String, bEnableReassignOption As Boolean, bEnableRepeatOption As Boolean, bShow24HourClock As Boolean, iDefaultApptDuration As Integer) As CalEditAppt
        Dim mModel As CalEditAppt
        mModel = ApiCalEditApptEdit.GetEditAppt(sApptID, ErrorDescription)
        If mModel IsNot Nothing Then
            'Can reassign?
            mModel.CanReassign = (mModel.IsRepeating = False AndAlso IsProxyToOthers())

            mModel.EnableReassignOption = bEnableReassignOption

            mModel.IsReminderDisabled = AccLogin4.gFeatureStatus.IsReminderDisabled
            mModel.IsContactLinkDisabled = AccLogin4.gFeatureStatus.IsCalContactDisabled
            mModel.IsCatLinkDisabled = AccLogin4.gFeatureStatus.IsCalCatDisabled
            mModel.IsRepeatEventDisabled = AccLogin4.gFeatureStatus.IsRepeatEventDisabled

            mModel.EnableRepeatOption = bEnableRepeatOption

            mModel.Setting_Show24HourClock = bShow24HourClock
            'Ensure default duration is within acceptable range
            If iDefaultApptDuration >= 15 AndAlso iDefaultApptDuration <= 120 Then
                mModel.Setting_DefaultDuration = iDefaultApptDuration
            Else
                mModel.Setting_DefaultDuration = 30
            End If
        End If
        Return mModel
    End Function

    Private Function GetActiveCatList(sOwnerUid As String) As List(Of CalCatItem)
        Dim uHelper As New CalCatHelper

        Dim mList As List(Of CalCatItem)

        mList = uHelper.GetCatList(sOwnerUid, True)

        Return mList

    End Function

    Private Function SaveModel(model As CalEditAppt) As Integer
        ErrorDescription = ""
        IsSaved = False

        If model.Result_IsChanged Then
            If ApiCalEditApptEdit.SaveEditAppt(model, ErrorDescription) Is Nothing Then
                Return -101
            Else
                IsSaved = True
            End If
        End If

        Return 0

    End Function

    Private Function IsProxyToOthers() As Boolean
        On Error Resume Next
        'Do We Proxy To Others?
        If gCurrentUser.ProxyToUsersCount > 0 Then
            IsProxyToOthers = True
        Else
            IsProxyToOthers = False
        End If
    End Function

    ''' <summary>
    ''' Returns -101 when the delete call gives back Nothing; otherwise 0, with IsDeleted taken from
    ''' the server's answer, so a 0 return can still mean the item was not deleted.
    ''' </summary>
    Private Function DeleteAppt(ApptID As String, ByRef sError As String) As Integer
        Dim uResult As DorvaZa.CalEdit.DeleteApptResult
        IsDeleted = False

        uResult = ApiCalEditApptDelete.DeleteAppt(ApptID, sError)
        If uResult Is Nothing Then
            Return -101
        End If

        IsDeleted = uResult.IsDeleted
        Return 0
    End Function

End Class
End Namespace
