' Holds the data an appointment edit form reads and writes: permission flags, the current user's
' uid, the appointment's own fields, the category, contact and reminder lists, display settings,
' and result flags the form sets on close. Ownership checks compare the stored uids against MyUid.
' Reminder items render themselves as either an absolute alarm time or an offset from the
' appointment start. Each item class's Copy writes all of its properties onto an instance the
' caller supplies.
Namespace QUAVABEX.FormModels
    Public Class CalEditAppt
    
        Public Property IsReminderDisabled As Boolean
        Public Property IsRepeatEventDisabled As Boolean
        Public Property IsContactLinkDisabled As Boolean
        Public Property IsCatLinkDisabled As Boolean
        Public Property MyUid As String
        Public Property EnableReassignOption As Boolean
        Public Property EnableRepeatOption As Boolean

        Public Property ApptID As String
        Public Property Subject As String
        Public Property Location As String
        Public Property Comment As String
        Public Property IsAllDay As Boolean
        Public Property StartDate As DateTime
        Public Property EndDate As DateTime
        Public Property Status As Integer
        Public Property IsRepeating As Boolean
        Public Property IsRepeatException As Boolean
        Public Property RepeatDescription As String
        Public Property RepeatID As String
        Public Property IsPrivate As Boolean
        Public Property AssignedToUid As String
        ''' <summary>To display</summary>
        Public Property AssignedToName As String
        Public Property AssignedByUid As String
        ''' <summary>To display</summary>
        Public Property AssignedByName As String
        Public Property CreatedByUid As String
        ''' <summary>To display</summary>
        Public Property CreatedByName As String
        Public Property CreatedByDate As DateTime
        ''' <summary>
        ''' True when the current user is the assignee, the assigner or the creator of the
        ''' appointment; any one match is enough.
        ''' </summary>
        Public Function CanSetIsPrivate() As Boolean
            Return IsAssignedToMe() OrElse IsAssignedByMe() OrElse IsCreatedByMe()
        End Function
        ''' <summary>
        ''' String.Equals here is an ordinal, case-sensitive comparison, unlike
        ''' CalReminderItem.IsOwnerMe. AssignedToUid must be set, because calling Equals on Nothing
        ''' throws; the same holds for the two checks below.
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
        Public Property CanReassign As Boolean

        ''' <summary>
        ''' These three lists are public fields rather than properties, so they start as Nothing
        ''' until something assigns them.
        ''' </summary>
        Public CatList As List(Of CalCatItem)
        Public ContactList As List(Of CalContactItem)
        Public ReminderList As List(Of CalReminderItem)

        Public Property Result_Save As Boolean
        Public Property Result_Delete As Boolean
        Public Property Result_Reassign As Boolean
        Public Property Result_RepeatNew As Boolean
        Public Property Result_RepeatDelete As Boolean
        Public Property Result_RepeatEditEndDate As Boolean
        Public Property Result_RepeatUndo As Boolean
        Public Property Result_IsChangedAppt As Boolean

        Public Property Result_IsChangedContacts As Boolean
        Public Property Result_IsChangedCats As Boolean
        Public Property Result_IsChangedReminders As Boolean
        ''' <summary>
        ''' Combines only the four IsChanged flags. The action flags such as Result_Save and
        ''' Result_Delete are not part of this result.
        ''' </summary>
        Public Function Result_IsChanged() As Boolean
            Return Result_IsChangedAppt OrElse Result_IsChangedCats OrElse Result_IsChangedContacts OrElse Result_IsChangedReminders
        End Function

        Public Property Setting_Show24HourClock As Boolean
        Public Property Setting_DefaultDuration As Integer
    End Class

    Public Class CalContactItem
        Public Property EntryID As String
        ''' <summary>Only to display</summary>
        Public Property ContactName As String

        Public Overrides Function ToString() As String
            Return Me.ContactName
        End Function
        Public Sub New()
        End Sub
        Public Sub New(sEntryID As String, sContactName As String)
            Me.EntryID = sEntryID
            Me.ContactName = sContactName
        End Sub
        ''' <summary>
        ''' Overwrites both properties of mCopyTo and returns that same instance, so no new object
        ''' is created and mCopyTo must not be Nothing.
        ''' </summary>
        Public Function Copy(mCopyTo As CalContactItem) As CalContactItem
            mCopyTo.EntryID = Me.EntryID
            mCopyTo.ContactName = Me.ContactName
            Return mCopyTo
        End Function
    End Class

    Public Class CalCatItem
        Public Property CalCatID As String
        Public Property IsInactive As Boolean
        Public Property CatName As String
        Public Property IsColored As Boolean
        Public Property ColorBack As Integer
        Public Property ColorFore As Integer

        Public Overrides Function ToString() As String
            Return Me.CatName
        End Function
        ''' <summary>
        ''' Copies all six properties onto the given instance and returns it.
        ''' </summary>
        Public Function Copy(mCopyTo As CalCatItem) As CalCatItem
            mCopyTo.CalCatID = Me.CalCatID
            mCopyTo.IsInactive = Me.IsInactive
            mCopyTo.CatName = Me.CatName
            mCopyTo.IsColored = Me.IsColored
            mCopyTo.ColorBack = Me.ColorBack
            mCopyTo.ColorFore = Me.ColorFore
            Return mCopyTo
        End Function
    End Class

    ''' <summary>
    ''' One reminder attached to an appointment or task. MyUid must be filled so that FormatReminder
    ''' can decide whether to add the owner's name.
    ''' </summary>
    Public Class CalReminderItem
        Public Property IsNew As Boolean
        Public Property ReminderID As String
        Public Property ApptStartDate As DateTime
        ''' <summary>
        ''' Ordinal comparison that ignores case. It is called on MyUid, so MyUid must not be
        ''' Nothing.
        ''' </summary>
        Public Function IsOwnerMe() As Boolean
            Return Me.MyUid.Equals(Me.OwnerUid, StringComparison.OrdinalIgnoreCase)
        End Function
        Public Property MyUid As String
        Public Property OwnerUid As String
        ''' <summary>To display</summary>
        Public Property OwnerName As String
        Public Property AlarmDate As DateTime

        Public Property IsDisplayRelative As Boolean
        Public Property IsTask As Boolean
        Public Property IsAppt As Boolean
        Public Property IsAllDay As Boolean
        Public Overrides Function ToString() As String
            Return Me.FormatReminder()
        End Function
        ''' <summary>
        ''' Copies all eleven properties onto the given instance and returns it.
        ''' </summary>
        Public Function Copy(mCopyTo As CalReminderItem) As CalReminderItem
            mCopyTo.IsNew = Me.IsNew
            mCopyTo.ReminderID = Me.ReminderID
            mCopyTo.ApptStartDate = Me.ApptStartDate
            mCopyTo.MyUid = Me.MyUid
            mCopyTo.OwnerUid = Me.OwnerUid
            mCopyTo.OwnerName = Me.OwnerName
            mCopyTo.AlarmDate = Me.AlarmDate
            mCopyTo.IsDisplayRelative = Me.IsDisplayRelative
            mCopyTo.IsTask = Me.IsTask
            mCopyTo.IsAppt = Me.IsAppt
            mCopyTo.IsAllDay = Me.IsAllDay
            Return mCopyTo
        End Function
        ''' <summary>
        ''' On Error Resume Next means a failing statement is skipped instead of raising. Reminders
        ''' owned by someone else get " (OwnerName)" appended to the text.
        ''' </summary>
        Public Function FormatReminder() As String
            On Error Resume Next
            Dim sOwner As String = ""
            If Not IsOwnerMe() Then
                sOwner = " (" & OwnerName & ")"
            End If
            Dim bRelative As Boolean = False
            ' The relative form is used only for appointments whose start year falls between 1900
            ' and 2099 and whose IsDisplayRelative is set. Tasks and out-of-range starts always
            ' fall through to the absolute alarm time.
            If IsAppt Then
                If ApptStartDate.Year >= 1900 Then
                    If ApptStartDate.Year <= 2099 Then
                        bRelative = IsDisplayRelative
                    End If
                End If
            End If
            If bRelative Then
                FormatReminder = myFormatTimeDiff(ApptStartDate, AlarmDate) & sOwner
            Else
                ' Absolute form, written as a short month name, day, four-digit year, then hour,
                ' minutes and AM/PM with no space before AM/PM.
                FormatReminder = AlarmDate.ToString("MMM d, yyyy h:mmtt") & sOwner
            End If
        End Function
        ''' <summary>
        ''' Describes how far AlarmDate lies from StartDate, in days, hours and minutes, followed by
        ''' "before" or "after".
        ''' </summary>
        Private Function myFormatTimeDiff(dStartDate As DateTime, dAlarmDate As DateTime) As String
            On Error Resume Next
            Dim sResult As String = ""
            Dim sDirection As String
            Dim iDays As Integer, iHours As Integer
            If dStartDate <> dAlarmDate Then
                sDirection = ""
                Dim iMinutes As Integer
                ' A positive count means the alarm comes before the start. A negative count is
                ' made positive and the direction becomes " after".
                Dim lMinutes As Long = DateDiff(DateInterval.Minute, dAlarmDate, dStartDate)
                If lMinutes >= 0 Then
                    sDirection = " before"
                Else
                    lMinutes = 0 - lMinutes
                    sDirection = " after"
                End If
                ' Totals under 60 minutes skip the split, so days and hours stay 0. Example: 1565
                ' minutes gives 1565 \ 1440 = 1 day with 125 left, then 125 \ 60 = 2 hours with 5
                ' left, which produces "1 day 2 hours 5 minutes before".
                If lMinutes >= 60 Then
                    iDays = CInt(lMinutes \ 1440)
                    If iDays > 0 Then
                        lMinutes = lMinutes - iDays * 24 * 60
                    End If
                    iHours = CInt(lMinutes \ 60)
                    If iHours > 0 Then
                        lMinutes = lMinutes - iHours * 60
                    End If
                End If
                iMinutes = CInt(lMinutes)
                ' Singular and plural forms are chosen separately. Zero parts are left out, so 60
                ' minutes yields just "1 hour before".
                If iDays = 1 Then
                    sResult = "1 day"
                ElseIf iDays > 0 Then
                    sResult = String.Format("{0} days", iDays)
                End If
                If iHours = 1 Then
                    sResult &= " 1 hour"
                ElseIf iHours > 0 Then
                    sResult &= String.Format(" {0} hours", iHours)
                End If
                If iMinutes = 1 Then
                    sResult &= " 1 minute"
                ElseIf iMinutes > 0 Then
                    sResult &= String.Format(" {0} minutes", iMinutes)
                End If
                sResult &= sDirection
            End If
            ' Equal start and alarm dates skip the calculation entirely and show "0 minutes
            ' before".
            If sResult.Length = 0 Then
                Return "0 minutes before"
            End If
            ' Trim removes the leading space that the hour or minute text adds when there is no
            ' day part.
            Return sResult.Trim()
        End Function
    End Class
End Namespace
