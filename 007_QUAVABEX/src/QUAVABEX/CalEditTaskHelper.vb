' Runs the edit dialog for one calendar task in the same order as the appointment helper. It loads
' the task, adds feature switches, fetches the assignee's active categories, shows
' CalEditTaskForm, then deletes or saves as the form recorded on the model. Unlike appointments,
' tasks carry no repeat options, and reassignment depends only on whether the current user proxies
' to others.
Imports QUAVABEX.FormModels

Namespace QUAVABEX
Public Class CalEditTaskHelper
    Public Property ErrorDescription As String
    Public Property IsSaved As Boolean
    Public Property IsDeleted As Boolean
    Public Property DoReassign As Boolean

    Public Property TaskID As String
    Public Property OldStartDate As DateTime
    Public Property NewStartDate As DateTime

    ''' <summary>
    ''' Returns 0 on success or cancel, -101 when loading, saving or deleting fails, the form's code
    ''' when SetupForm fails, and -512 on any exception, with ErrorDescription set in each failure
    ''' case.
    ''' </summary>
    Public Function EditTask(uParentForm As Form, sTaskID As String, bEnableReassignOption As Boolean) As Integer
        Try
            ErrorDescription = ""
            IsSaved = False
            IsDeleted = False
            DoReassign = False

            TaskID = ""

            Dim mModel As CalEditTask = GetModel(sTaskID, bEnableReassignOption)
            If mModel Is Nothing Then
                Return -101
            End If

            Dim mCatList As List(Of CalCatItem) = GetActiveCatList(mModel.AssignedToUid)

            TaskID = mModel.TaskID
            OldStartDate = mModel.StartDate
            NewStartDate = mModel.StartDate

            Using oForm As New CalEditTaskForm
                Dim iRet As Integer

                iRet = oForm.SetupForm(mModel, mCatList)
                If iRet <> 0 Then
                    ErrorDescription = oForm.ErrorDescription
                    Return iRet
                End If
                oForm.ShowDialog(uParentForm)

                If mModel.Result_Delete = True Then
                    ' Deleting returns at once, so IsSaved and DoReassign stay False; the error
                    ' text comes back into ErrorDescription through DeleteTask's ByRef parameter.
                    Return DeleteTask(mModel.TaskID, ErrorDescription)
                End If

                If mModel.Result_Save = True Then
                    iRet = SaveModel(mModel)
                    ' NewStartDate moves only on an actual save; an unchanged task returns 0 with
                    ' IsSaved False, leaving both dates equal.
                    If IsSaved = True Then
                        NewStartDate = mModel.StartDate
                    End If
                End If

                ' After a cancelled dialog iRet is still the 0 from SetupForm, so DoReassign can
                ' be True without a save; a failed save leaves it False.
                If iRet = 0 Then
                    DoReassign = (bEnableReassignOption = True AndAlso mModel.Result_Reassign = True)
                End If

                Return iRet

            End Using

        Catch ex As Exception
            ErrorDescription = "EditTask Error: " & ex.ToString
            Return -512
        End Try
    End Function

    Private Function GetModel(sTaskID As String, bEnableReassignOption As Boolean) As CalEditTask
        Dim mModel As CalEditTask
        mModel = ApiCalEditTaskEdit.GetEditTask(sTaskID, ErrorDescription)
        If mModel IsNot Nothing Then
            mModel.IsReminderDisabled = AccLogin4.gFeatureStatus.IsReminderDisabled
            mModel.IsContactLinkDisabled = AccLogin4.gFeatureStatus.IsCalContactDisabled
            mModel.IsCatLinkDisabled = AccLogin4.gFeatureStatus.IsCalCatDisabled
            mModel.CanReassign = IsProxyToOthers()
            mModel.EnableReassignOption = bEnableReassignOption
        End If
        Return mModel
    End Function

    Private Function GetActiveCatList(sOwnerUid As String) As List(Of CalCatItem)
        Dim uHelper As New CalCatHelper

        Dim mList As List(Of CalCatItem)

        mList = uHelper.GetCatList(sOwnerUid, True)

        Return mList

    End Function

    ''' <summary>
    ''' Writes only when the form marked the task changed; a Nothing from the save call gives -101,
    ''' with ErrorDescription filled by that call.
    ''' </summary>
    Private Function SaveModel(model As CalEditTask) As Integer
        ErrorDescription = ""
        IsSaved = False

        If model.Result_IsChanged Then
            If ApiCalEditTaskEdit.SaveEditTask(model, ErrorDescription) Is Nothing Then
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
    ''' IsDeleted comes from the server's answer, so a 0 return does not by itself mean the task is
    ''' gone.
    ''' </summary>
    Private Function DeleteTask(TaskID As String, ByRef sError As String) As Integer
        Dim uResult As DorvaZa.CalEdit.DeleteTaskResult
        IsDeleted = False

        uResult = ApiCalEditTaskDelete.DeleteTask(TaskID, sError)
        If uResult Is Nothing Then
            Return -101
        End If

        IsDeleted = uResult.IsDeleted
        Return 0
    End Function

End Class
End Namespace
