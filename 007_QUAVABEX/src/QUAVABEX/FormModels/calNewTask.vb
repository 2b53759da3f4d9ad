' Holds the fields of a new-task form as plain auto-properties: the assignee, the users to pick
' from, task details, priorities, the contact link and result flags.
Imports System.Collections.Generic
Imports DorvaZa

Namespace QUAVABEX.FormModels
Public Class CalNewTask
    Public Property AssignedToUid As String
    Public Property UserNames As List(Of UserNameItem)

    Public Property Subject As String
    Public Property Comment As String
    Public Property StartDate As Date
    ''' <summary>
    ''' DueDate is a value-type Date that can't be Nothing, so this separate flag is what can mark
    ''' whether it holds a real due date.
    ''' </summary>
    Public Property IsDueDateValid As Boolean
    Public Property DueDate As Date
    Public Property Priority As Integer
    Public Property SubPriority As Integer
    Public Property IsPrivate As Boolean
    Public Property IsContactValid As Boolean
    Public Property ContactID As String
    Public Property ContactName As String
    Public Property IsContactLinked As Boolean
    Public Property Result_Save As Boolean
    Public Property Result_Edit As Boolean
End Class

End Namespace
