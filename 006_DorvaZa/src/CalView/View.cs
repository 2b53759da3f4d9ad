/*
 * Shapes returned for the calendar day view and contact view. DayResult gathers one user's
 * appointments and tasks for a view date into separate lists, and ContactResult does the same for
 * one contact. Both wrap each CalAppt or CalTask in a small holder that adds context such as
 * ViewDate or ContactID. CalAppt and CalTask list their contacts and categories as ContactCalLink
 * and CatLink rows.
 */
using System.Collections.Generic;
using System;

namespace DorvaZa.CalView
{
    /// <summary>
    /// The calendar shown belongs to AssignedToUid, while MyUid names the viewer. IsAssignedToMe
    /// flags when the two match, and ApptsAssignedByMe and TasksAssignedByMe are seen from MyUid's
    /// side.
    /// </summary>
    public class DayResult
    {
        public string AssignedToUid { get; set; }
        public string AssignedToName { get; set; }
        public bool IsAssignedToMe { get; set; }
        public string MyUid { get; set; }
        public DateTime ViewDate { get; set; }
        public DateTime TodayDate { get; set; }
        public List<DayColor> DayColors { get; set; }
        public List<DayAppt> AllDayAppts { get; set; }
        public List<DayAppt> ScheduledAppts { get; set; }
        public List<DayAppt> ApptsAssignedByMe { get; set; } 
         
        public List<DayTask> TasksToDo { get; set; }
        public List<DayTask> TasksDoneOnViewDate { get; set; }
        public List<DayTask> TasksAssignedByMe { get; set; } 
        /// <summary>
        /// Each count sits next to the list it bounds, DaysInFuture with TasksInFuture and
        /// DaysInPast with TasksDoneInPast, so the reply states how wide a window each list covers.
        /// </summary>
        public int DaysInFuture { get; set; }
        public List<DayTask> TasksInFuture { get; set; } 
        public int DaysInPast { get; set; }
        public List<DayTask> TasksDoneInPast { get; set; } 
    }

    /// <summary>
    /// The two colors are named ColorText and ColorBackground here, where DayColorItem and
    /// ColorDateItem say ColorFore and ColorBack.
    /// </summary>
    public class DayColor
    {
        public string ColorID { get; set; }
        public string ColorName { get; set; }
        public int ColorText { get; set; }
        public int ColorBackground { get; set; }
        public bool IsInactive { get; set; }
    }

    /// <summary>
    /// Pairs a task with the ViewDate it is listed under.
    /// </summary>
    public class DayTask
    {
        public DateTime ViewDate { get; set; } 
        public CalTask Task { get; set; }
    }

    /// <summary>
    /// Places an appointment on one view date. Start and end are split into separate hour and
    /// minute ints rather than kept as DateTime values. The two Continues flags mark an appointment
    /// that runs in from the previous day or on into the next.
    /// </summary>
    public class DayAppt
    {
        public DateTime ViewDate { get; set; } 
        public CalAppt Appt { get; set; }
        public bool IsValidAppt { get; set; }
        public bool TimeslotContinuesFromPrevDay { get; set; }
        public bool TimeslotContinuesToNextDay { get; set; }
        public int TimeslotStartHour { get; set; }
        public int TimeslotStartMinute { get; set; } 
        public int TimeslotEndHour { get; set; } 
        public int TimeslotEndMinute { get; set; } 
        public bool TimeslotIsBusy { get; set; }
        public bool TimeslotIsConflict { get; set; }
    }

    /// <summary>
    /// Task as displayed. Status is spread over one boolean per state plus StatusText, and priority
    /// over IsPriorityHigh and IsPriorityLow plus PrioritySub, rather than the int fields of
    /// CalEditTask.
    /// </summary>
    public class CalTask
    {
        public string TaskID { get; set; }
        public string AssignedToUid { get; set; }
        public string AssignedToUserName { get; set; }
        public string AssignedByUid { get; set; }
        public string AssignedByUserName { get; set; }
        public string CreatedByUid { get; set; }
        public string CreatedByUserName { get; set; }
        public DateTime CreateDate { get; set; }
        public DateTime CreateUtcDate { get; set; }
        public bool IsDeleted { get; set; }
        public bool IsPrivate { get; set; }
        public DateTime StartDate { get; set; }
        /// <summary>
        /// DoneDate and DueDate are plain DateTime values; DueDate is meaningful only alongside
        /// IsDueDateValid.
        /// </summary>
        public DateTime DoneDate { get; set; }
        public DateTime DueDate { get; set; }
        public bool IsDueDateValid { get; set; }
        public bool IsStatusDone { get; set; }
        public bool IsStatusNotStarted { get; set; }
        public bool IsStatusInProgress { get; set; }
        public bool IsStatusWaiting { get; set; }
        public bool IsStatusDeferred { get; set; }
        public string StatusText { get; set; }
        public bool IsPriorityHigh { get; set; }
        public bool IsPriorityLow { get; set; }
        public int PrioritySub { get; set; }
        public string Subject { get; set; }
        public string Comment { get; set; }
        public bool IsReminderSet { get; set; }
        public List<ContactCalLink> ContactLinks { get; set; } 
        public List<CatLink> CatLinks { get; set; } 
    }

    public class CatListResult
    {
        public string OwnerUid { get; set; }
        public List<CatItem> CatList { get; set; }
    }

    /// <summary>
    /// Appointment as displayed, with the same user id and name pairs as CalTask, repeat data
    /// through RepeatID and the repeat flags, and one boolean per status next to StatusText.
    /// </summary>
    public class CalAppt
    {
        public string ApptID { get; set; }
        public string AssignedToUid { get; set; }
        public string AssignedToUserName { get; set; }
        public string AssignedByUid { get; set; }
        public string AssignedByUserName { get; set; }

        public string CreatedByUid { get; set; }
        public string CreatedByUserName { get; set; }
        public DateTime CreateDate { get; set; }
        public DateTime CreateUtcDate { get; set; }
        public bool IsDeleted { get; set; }
        public bool IsPrivate { get; set; }

        public bool IsAllDay { get; set; }
        public DateTime StartDate { get; set; }
        public DateTime EndDate { get; set; }

        public string RepeatID { get; set; }
        public bool IsRepeatInstance { get; set; }
        public bool IsRepeatException { get; set; }
        public DateTime RepeatExceptionStartDate { get; set; }

        public bool IsStatusDone { get; set; }
        public bool IsStatusRescheduled { get; set; }
        public bool IsStatusCanceled { get; set; }
        public bool IsStatusConfirmed { get; set; }
        public bool IsStatusUnconfirmed { get; set; }
        public bool IsStatusNoShow { get; set; }
        public string StatusText { get; set; }

        public string Subject { get; set; }
        public string Location { get; set; }
        public string Comment { get; set; }
        public bool IsReminderSet { get; set; }

        public List<ContactCalLink> ContactLinks { get; set; }     
        public List<CatLink> CatLinks { get; set; } 
    } 

    /// <summary>
    /// One row of a user's category list, keyed by CatID under OwnerUid.
    /// </summary>
    public class CatItem
    {
        public string OwnerUid { get; set; }
        public string CatID { get; set; }
        public string Name { get; set; }
        public bool IsInactive { get; set; }
        public bool IsColored { get; set; }
        public int ColorBack { get; set; }
        public int ColorFore { get; set; }
    }

    /// <summary>
    /// Contact-centred view: the contact's name and company, then that contact's appointments split
    /// into future, past and assigned-by-me, and tasks split into complete, incomplete and
    /// assigned-by-me.
    /// </summary>
    public class ContactResult
    {
        public string ContactID { get; set; }
        public string FirstName { get; set; }
        public string LastName { get; set; }
        public string Company { get; set; }
        public bool IsContactDeleted { get; set; }
        public string AssignedToUid { get; set; }
        public string AssignedToName { get; set; }
        public bool IsAssignedToMe { get; set; }
        public string MyUid { get; set; }
        public DateTime TodayDate { get; set; }

        public List<ContactAppt> FutureAppts { get; set; }
        public List<ContactAppt> PastAppts { get; set; }
        public List<ContactAppt> AssignedByMeAppts { get; set; }

        public List<ContactTask> CompleteTasks { get; set; }
        public List<ContactTask> IncompleteTasks { get; set; }
        public List<ContactTask> AssignedByMeTasks { get; set; }
    }

    public class ContactTask
    {
        public string ContactID { get; set; }
        public DateTime TodayDate { get; set; }
        public CalTask Task { get; set; }
    }

    public class ContactAppt
    {
        public string ContactID { get; set; }
        public CalAppt Appt { get; set; }
    }

    /// <summary>
    /// ItemID together with ItemIsAppt lets one link type point at either an appointment or a task,
    /// and the contact's name, company and deleted flag travel with the link.
    /// </summary>
    public class ContactCalLink
    {
        public string ItemID { get; set; }
        public bool ItemIsAppt { get; set; }
        public string ContactID { get; set; }
        public string FirstName { get; set; }
        public string LastName { get; set; }
        public string Company { get; set; }
        public bool IsContactDeleted { get; set; } 
    }

    /// <summary>
    /// Uses the same ItemID and ItemIsAppt pairing as ContactCalLink, carrying the category's name,
    /// inactive flag and colors.
    /// </summary>
    public class CatLink
    {
        public string ItemID { get; set; }
        public bool ItemIsAppt { get; set; }
        public string CatID { get; set; }
        public string Name { get; set; }
        public bool IsInactive { get; set; }
        public bool IsColored { get; set; }
        public int ColorBack { get; set; }
        public int ColorFore { get; set; }
    }
}
