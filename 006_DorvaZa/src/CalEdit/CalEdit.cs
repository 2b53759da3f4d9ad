/*
 * Request and result shapes for creating, editing, deleting and reassigning calendar appointments
 * and tasks. A new item is fetched as CalNewAppt or CalNewTask, which carry no record id. It is
 * then sent back in a NewApptSaveRequest or NewTaskSaveRequest, whose result carries an ApptID or
 * TaskID. An existing item is fetched and saved as CalEditAppt or CalEditTask, keyed by ApptID or
 * TaskID. Every result extends PermissionDeniedBase, and edited items hold their categories,
 * contacts and reminders as lists of CalCatItem, CalContactItem and CalReminderItem.
 */
using System.Collections.Generic;
using System;
using DorvaZa.UserName;

namespace DorvaZa.CalEdit
{ 
    /// <summary>
    /// Full appointment as shown in the edit form: the core fields, plus the assigned-to,
    /// assigned-by and created-by users, each as an id and a display name. It also holds the three
    /// child lists that EditApptGetRequest and EditApptSaveRequest can fetch or save separately.
    /// </summary>
    public class CalEditAppt
    {
        public string ApptID { get; set; }
        public string Subject { get; set; }
        public string Location { get; set; }
        public string Comment { get; set; }
        public bool IsAllDay { get; set; }
        public DateTime StartDate { get; set; }
        public DateTime EndDate { get; set; } 
        public int Status { get; set; }
        public bool IsPrivate { get; set; }
        public string AssignedToUid { get; set; }
        public string AssignedToName { get; set; }
        public string AssignedByUid { get; set; }
        public string AssignedByName { get; set; }
        public string CreatedByUid { get; set; }
        public string CreatedByName { get; set; }
        /// <summary>
        /// The creation time is carried twice, as a plain value and as a UTC value, in separate
        /// fields.
        /// </summary>
        public DateTime CreatedByDate { get; set; }
        public DateTime CreatedByUtcDate { get; set; } 
        public List<CalCatItem> CatList { get; set; }
        public List<CalContactItem> ContactList { get; set; }
        public List<CalReminderItem> ReminderList { get; set; }

        public bool IsRepeating { get; set; }  //read/only        
        public bool IsRepeatException { get; set; } //read/only
        public string RepeatDescription { get; set; } //read/only
        public string RepeatID { get; set; }
    }

    /// <summary>
    /// Starting values for the new-appointment form. Unlike CalEditAppt, it has no ApptID, status,
    /// created-by fields or child lists, and it links at most one contact through ContactID.
    /// </summary>
    public class CalNewAppt
    {
        //recordid is not saved until user saves
        public string AssignedToUid { get; set; } 
        public string Subject { get; set; }
        public string Location { get; set; }
        public string Comment { get; set; }
        public bool IsAllDay { get; set; }
        public DateTime StartDate { get; set; }
        public DateTime EndDate { get; set; }
        public bool IsPrivate { get; set; }
        public bool IsContactLinked { get; set; } //new item cannot already have a contact link, this bool is required by the edit ui for good practice
        public string ContactID { get; set; } //validated contact
        //optional userids for the assigned-to box
        public List<UserNameItem> UserNames { get; set; }
        //read/only
        public bool IsContactValid { get; set; }
        public string ContactName { get; set; }
    }

    /// <summary>
    /// Starting values for the new-task form, shaped like CalNewAppt but with task fields. It has
    /// no location or all-day flag, and it has a due date with a priority and sub-priority instead
    /// of an end date.
    /// </summary>
    public class CalNewTask
    {
        //nullable datetimes are not supported and in this case they are never needed
        public string AssignedToUid { get; set; }
        public string Subject { get; set; }
        public string Comment { get; set; }
        public DateTime StartDate { get; set; }
        /// <summary>
        /// DueDate cannot be empty, so IsDueDateValid says whether the task has a due date at all;
        /// when it is false, the DueDate value carries no meaning.
        /// </summary>
        public bool IsDueDateValid { get; set; }
        public DateTime DueDate { get; set; }
        public int Priority { get; set; }
        public int SubPriority { get; set; }
        public bool IsPrivate { get; set; }
        public bool IsContactLinked { get; set; } //new item cannot already have a contact link, this bool is required by the edit ui for good practice
        public string ContactID { get; set; } //validated contact
        //optional userids for the assigned-to box
        public List<UserNameItem> UserNames { get; set; }
        //read/only
        public bool IsContactValid { get; set; }
        public string ContactName { get; set; }
    }  

    /// <summary>
    /// Full task as shown in the edit form. It adds Status and CompleteDate to the new-task fields,
    /// along with the same user id and name pairs and the same child lists as CalEditAppt.
    /// </summary>
    public class CalEditTask
    {
        public string TaskID { get; set; }
        public string Subject { get; set; }
        public string Comment { get; set; }
        public DateTime StartDate { get; set; }
        public bool IsDueDateValid { get; set; }
        public DateTime DueDate { get; set; }
       
        /// <summary>
        /// Priority, SubPriority and Status are plain ints here, whereas the day view's CalTask
        /// spreads the same ideas over boolean flags and a StatusText string.
        /// </summary>
        public int Priority { get; set; }
        public int SubPriority { get; set; }
        public int Status { get; set; }
        public DateTime CompleteDate { get; set; }
        public bool IsPrivate { get; set; }

        public string AssignedToUid { get; set; }
        public string AssignedToName { get; set; }
        public string AssignedByUid { get; set; }
        public string AssignedByName { get; set; }
        public string CreatedByUid { get; set; }
        public string CreatedByName { get; set; }
        public DateTime CreatedByDate { get; set; }
        public DateTime CreatedByUtcDate { get; set; }
       
        public List<CalCatItem> CatList { get; set; }
        public List<CalContactItem> ContactList { get; set; } 
        public List<CalReminderItem> ReminderList { get; set; }  
    }

    public class DeleteApptRequest : ApiRequest
    {
        public string ApptID { get; set; }
    }

    public class DeleteTaskRequest : ApiRequest
    {
        public string TaskID { get; set; }
    }

    public class DeleteApptResult : PermissionDeniedBase
    {
        public string ApptID { get; set; }
        public bool IsDeleted { get; set; }
    }

    /// <summary>
    /// The three flags choose which of Item's child lists the caller asks for, so a form can load
    /// the appointment without its contacts, categories or reminders.
    /// </summary>
    public class EditApptGetRequest : ApiRequest 
    {
        public string ApptID { get; set; }
        public bool GetContacts { get; set; }
        public bool GetCats { get; set; }
        public bool GetReminders { get; set; }
    }

    public class EditApptGetResult : PermissionDeniedBase
    {
        public string ApptID { get; set; }
        public CalEditAppt Item { get; set; }
    }

    /// <summary>
    /// SaveItem and the three list flags let a caller save the appointment fields and each child
    /// list independently from one Item, yet the result reports only a single IsSaved.
    /// </summary>
    public class EditApptSaveRequest : ApiRequest 
    {
        public string ApptID { get; set; }
        public bool SaveItem { get; set; }
        public bool SaveContacts { get; set; }
        public bool SaveCats { get; set; }
        public bool SaveReminders { get; set; }
        public CalEditAppt Item { get; set; }  
    }

    public class EditApptSaveResult : PermissionDeniedBase
    {
        public string ApptID { get; set; }
        public bool IsSaved { get; set; }
    }

    /// <summary>
    /// Moves a task to NewAssignedToUid, with NewAssignedByUid as the assigner. When DoCopy is set,
    /// the result has IsCopied and NewTaskID fields to describe a copy.
    /// </summary>
    public class ReassignTaskSaveRequest : ApiRequest
    {
        public string TaskID { get; set; }
        public bool DoCopy { get; set; } 
        public string NewAssignedToUid { get; set; }
        public string NewAssignedByUid { get; set; } 
    }

    public class ReassignApptSaveRequest : ApiRequest
    {
        public string ApptID { get; set; }
        public bool DoCopy { get; set; } 
        public string NewAssignedToUid { get; set; }
        public string NewAssignedByUid { get; set; } 
    }

    public class ReassignTaskSaveResult : PermissionDeniedBase
    {
        public string TaskID { get; set; }
        public bool IsSaved { get; set; }
        public bool IsCopied { get; set; }
        public string NewTaskID { get; set; }
    }

    /// <summary>
    /// Same shape as ReassignTaskSaveResult plus IsRepeatingInstance, which appears only on the
    /// appointment side because the task types here carry no repeat fields.
    /// </summary>
    public class ReassignApptSaveResult : PermissionDeniedBase
    {
        public string ApptID { get; set; }
        public bool IsSaved { get; set; }
        public bool IsCopied { get; set; }
        public string NewApptID { get; set; }
        public bool IsRepeatingInstance { get; set; }  //to show a remarks message to user in edit ui
    }

    /// <summary>
    /// Reassignment get requests need only the item id. Their results return the current
    /// AssignedToUid and AssignedByUid together with UserNames, which supply the choice of new
    /// users.
    /// </summary>
    public class ReassignTaskGetRequest : ApiRequest
    {
        public string TaskID { get; set; }    
    }

    public class ReassignApptGetRequest : ApiRequest
    {
        public string ApptID { get; set; }
    }

    /// <summary>
    /// Asks for the starting values of a new appointment; the reply is a NewApptGetResult holding a
    /// CalNewAppt. StartDate, IsAllDay, AssignedToUid, Subject, Comment and ContactID mirror fields
    /// of that item.
    /// </summary>
    public class NewApptGetRequest : ApiRequest 
    {
        //these do not come from the ui, the ui form does not have these fields
        public DateTime TimeNow { get; set; }
        public int DefaultDuration { get; set; }

        //these only come from the day view ui. for future use
        public bool IsAllDay { get; set; }
        public DateTime StartDate { get; set; }
        public string AssignedToUid { get; set; }
        public string Subject { get; set; }
        public string Comment { get; set; }
        public string ContactID { get; set; }
    }

    public class ReassignTaskGetResult : PermissionDeniedBase
    {
        public string TaskID { get; set; }
        public string AssignedToUid { get; set; }
        public string AssignedByUid { get; set; }
        public List<UserNameItem> UserNames { get; set; }    
    }

    public class ReassignApptGetResult : PermissionDeniedBase
    {
        public string ApptID { get; set; }
        public string AssignedToUid { get; set; }
        public string AssignedByUid { get; set; }
        public List<UserNameItem> UserNames { get; set; }
        public bool IsRepeatingInstance { get; set; }  //to show a remarks message to user in ui
    }

    public class NewApptGetResult : PermissionDeniedBase
    {
        public CalNewAppt Item { get; set; }
    }

    public class NewTaskGetResult : PermissionDeniedBase
    {
        public CalNewTask Item { get; set; }
    }

    /// <summary>
    /// Task counterpart of NewApptGetRequest; it has no IsAllDay or DefaultDuration, matching
    /// CalNewTask's lack of an all-day flag and an end date.
    /// </summary>
    public class NewTaskGetRequest : ApiRequest
    {
        //these do not come from the ui, the ui form does not have these fields
        public DateTime TimeNow { get; set; }  
 
        //these only come from the day view ui. for future use
        public DateTime StartDate { get; set; }
        public string AssignedToUid { get; set; }
        public string Subject { get; set; }
        public string Comment { get; set; }
        public string ContactID { get; set; }
    }

    /// <summary>
    /// Saving a new appointment sends the whole CalNewAppt, and the result returns the ApptID it
    /// was given together with a StartDate.
    /// </summary>
    public class NewApptSaveRequest : ApiRequest
    {
        public CalNewAppt Item { get; set; }  
    }

    public class NewTaskSaveRequest : ApiRequest
    {
        public CalNewTask Item { get; set; }  
    }

    public class EditTaskSaveRequest : ApiRequest 
    {
        public string TaskID { get; set; }
        public bool SaveItem { get; set; }
        public bool SaveContacts { get; set; }
        public bool SaveCats { get; set; }
        public bool SaveReminders { get; set; }
        public CalEditTask Item { get; set; }  
    }

    public class EditTaskGetRequest : ApiRequest 
    {
        public string TaskID { get; set; }
        public bool GetContacts { get; set; }
        public bool GetCats { get; set; }
        public bool GetReminders { get; set; }
    }

    public class DeleteTaskResult : PermissionDeniedBase
    {
        public string TaskID { get; set; }
        public bool IsDeleted { get; set; }
    }

    public class NewApptSaveResult : PermissionDeniedBase
    {
        public string ApptID { get; set; }
        public bool IsSaved { get; set; }
        public DateTime StartDate { get; set; } 
    }

    public class NewTaskSaveResult : PermissionDeniedBase
    {
        public string TaskID { get; set; }
        public bool IsSaved { get; set; }
        public DateTime StartDate { get; set; } 
    }

    public class EditTaskSaveResult : PermissionDeniedBase
    {
        public string TaskID { get; set; }
        public bool IsSaved { get; set; }
    }

    public class EditTaskGetResult : PermissionDeniedBase
    {
        public string TaskID { get; set; }
        public CalEditTask Item { get; set; }
    }

    /// <summary>
    /// One reminder, on either an appointment or a task as marked by IsAppt or IsTask. IsNew flags
    /// a new reminder within the list, apart from its ReminderID.
    /// </summary>
    public class CalReminderItem
    {
        public bool IsNew { get; set; }
        public string ReminderID { get; set; }
        public DateTime ApptStartDate { get; set; } //no longer editable - now is read/only
        public string OwnerUid { get; set; }
        public string OwnerName { get; set; }
        public DateTime AlarmDate { get; set; }
        public bool IsDisplayRelative { get; set; }
        public bool IsTask { get; set; }
        public bool IsAppt { get; set; }
        public bool IsAllDay { get; set; }  
    }

    /// <summary>
    /// A linked contact reduced to its EntryID and a display name.
    /// </summary>
    public class CalContactItem
    {
        //although this bo has the same fields as a record in the add ui grid, 
        //it does not make sense to use the grid data in the list, because it is also a user control
        public string EntryID { get; set; }
        public string ContactName { get; set; }
    }

    /// <summary>
    /// A category as attached to an appointment or task. It is also the base type of CalCatEditItem
    /// in the category editor, and it carries its colors as two ints next to an IsColored flag.
    /// </summary>
    public class CalCatItem
    {
        public string CalCatID { get; set; }
        public bool IsInactive { get; set; }
        public string CatName { get; set; }
        public bool IsColored { get; set; }
        public int ColorBack { get; set; }
        public int ColorFore { get; set; }
    }
}
