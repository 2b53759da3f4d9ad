' Carries a task's fields, assignment details and linked summary lists into an edit form, and
' carries back what the user did and which areas changed. The ownership checks compare stored user
' ids with MyUid, so both must be set before they are called.
Namespace QUAVABEX.FormModels
Public Class CalEditTask

#Region "Properties"

    Public Property IsReminderDisabled As Boolean
    Public Property IsContactLinkDisabled As Boolean
    Public Property IsCatLinkDisabled As Boolean
    Public Property EnableReassignOption As Boolean

    Public Property MyUid As String

    'Form properties
    Public Property TaskID As String
    Public Property Subject As String
    Public Property Comment As String

    Public Property StartDate As Date

    Public Property IsDueDateValid As Boolean
    Public Property DueDate As Date

    Public Property Priority As Integer
    Public Property SubPriority As Integer
    Public Property Status As Integer
    Public Property CompleteDate As Date
    Public Property IsPrivate As Boolean

    'Assignment properties
    Public Property AssignedToUid As String
    Public Property AssignedToName As String
    Public Property AssignedByUid As String
    Public Property AssignedByName As String

    Public Property CreatedByUid As String
    Public Property CreatedByName As String
    Public Property CreatedByDate As Date

    Public Property CanReassign As Boolean

    'Summary lists
    Public CatList As List(Of CalCatItem)
    Public ContactList As List(Of CalContactItem)
    Public ReminderList As List(Of CalReminderItem)

    'Result properties
    Public Property Result_Save As Boolean
    Public Property Result_Delete As Boolean
    Public Property Result_Reassign As Boolean
    Public Property Result_IsChangedTask As Boolean
    Public Property Result_IsChangedContacts As Boolean
    Public Property Result_IsChangedCats As Boolean
    Public Property Result_IsChangedReminders As Boolean

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Privacy may be changed by the assignee, the assigner or the creator, checked in that order
    ''' and stopping at the first match.
    ''' </summary>
    Public Function CanSetIsPrivate() As Boolean
        Return IsAssignedToMe() OrElse IsAssignedByMe() OrElse IsCreatedByMe()
    End Function

    ''' <summary>
    ''' Instance Equals is ordinal and case-sensitive, and it raises an exception when AssignedToUid
    ''' is Nothing.
    ''' </summary>
    Public Function IsAssignedToMe() As Boolean
        Return AssignedToUid.Equals(MyUid)
    End Function

    Public Function IsAssignedByMe() As Boolean
        Return AssignedByUid.Equals(MyUid)
    End Function

    Public Function IsCreatedByMe() As Boolean
        Return CreatedByUid.Equals(MyUid)
    End Function

    ''' <summary>
    ''' True when any one of the four change flags is set.
    ''' </summary>
    Public Function Result_IsChanged() As Boolean
        Return Result_IsChangedTask _
            OrElse Result_IsChangedCats _
            OrElse Result_IsChangedContacts _
            OrElse Result_IsChangedReminders
    End Function

#End Region

End Class
End Namespace
