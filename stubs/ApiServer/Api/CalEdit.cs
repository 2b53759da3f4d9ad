// Web API stand-in (see ../Program.cs): creating, editing, moving and deleting calendar items in ../Cal.cs.
using System;
using System.Collections.Generic;
using System.Linq;
using DorvaZa.CalEdit;

namespace ApiServer
{
    public static class CalItems
    {
        public static List<CalContactItem> Contact(string eid) =>
            Pb.Listing(eid) is string n ? new List<CalContactItem> { new CalContactItem { EntryID = eid, ContactName = n } } : new List<CalContactItem>();

        /// <summary>Adds or removes a contact link; true when there was nothing to do.</summary>
        public static bool Link(List<CalContactItem> list, string eid, bool delete)
        {
            bool has = list.Any(c => Db.Same(c.EntryID, eid));
            if (delete) list.RemoveAll(c => Db.Same(c.EntryID, eid));
            else if (!has) list.AddRange(Contact(eid));
            return has != delete;
        }

        /// <summary>Reminders as saved: new ones get an ID, all belong to the caller unless they name an owner.</summary>
        public static List<CalReminderItem> Reminders(List<CalReminderItem> list, Sess s, bool appt, DateTime start, bool allDay) =>
            (list ?? new List<CalReminderItem>()).Select(x =>
            {
                if (x.IsNew || string.IsNullOrEmpty(x.ReminderID)) x.ReminderID = Db.NewId();
                x.IsNew = false; x.OwnerUid = x.OwnerUid ?? s.Uid; x.OwnerName = Cal.Name(x.OwnerUid);
                x.IsAppt = appt; x.IsTask = !appt; x.ApptStartDate = start; x.IsAllDay = allDay;
                return x;
            }).ToList();

        public static (List<CalReminderItem> list, CalReminderItem item) Reminder(string id) =>
            Cal.Appts.Values.Select(a => a.ReminderList).Concat(Cal.Tasks.Values.Select(t => t.ReminderList)).Where(l => l != null)
                .Select(l => (l, l.FirstOrDefault(x => Db.Same(x.ReminderID, id)))).FirstOrDefault(p => p.Item2 != null);

        public static ApptRec NewAppt(object item, Sess s)
        {
            var a = Cal.Convert<ApptRec>(item);
            a.AssignedToUid = a.AssignedToUid ?? s.Uid; a.AssignedByUid = a.AssignedByUid ?? s.Uid;
            a.CreatedByUid = s.Uid; a.CreatedByDate = Cal.Now; a.CreatedByUtcDate = DateTime.UtcNow;
            a.ContactList = a.ContactList ?? new List<CalContactItem>(); a.CatList = a.CatList ?? new List<CalCatItem>();
            a.ReminderList = Reminders(a.ReminderList, s, true, a.StartDate, a.IsAllDay);
            a.ApptID = Cal.Appts.Add(a);
            return a;
        }

        public static TaskRec NewTask(object item, Sess s)
        {
            var t = Cal.Convert<TaskRec>(item);
            t.AssignedToUid = t.AssignedToUid ?? s.Uid; t.AssignedByUid = t.AssignedByUid ?? s.Uid;
            t.CreatedByUid = s.Uid; t.CreatedByDate = Cal.Now; t.CreatedByUtcDate = DateTime.UtcNow;
            t.ContactList = t.ContactList ?? new List<CalContactItem>(); t.CatList = t.CatList ?? new List<CalCatItem>();
            t.ReminderList = Reminders(t.ReminderList, s, false, t.StartDate, false);
            t.TaskID = Cal.Tasks.Add(t);
            return t;
        }

        /// <summary>A copy as a new record, with new reminder IDs.</summary>
        public static ApptRec CopyAppt(ApptRec a, Sess s) { var c = Db.Copy(a); c.ReminderList?.ForEach(x => x.IsNew = true); c.RepeatID = null; return NewAppt(c, s); }
        public static TaskRec CopyTask(TaskRec t, Sess s) { var c = Db.Copy(t); c.ReminderList?.ForEach(x => x.IsNew = true); return NewTask(c, s); }

        public static string Text(ApptRec a) => string.Join(Environment.NewLine, new[] {
            a.Subject, a.IsAllDay ? $"{a.StartDate:d} (all day)" : $"{a.StartDate:g} - {a.EndDate:g}", a.Location, a.Comment,
            string.Join("; ", (a.ContactList ?? new List<CalContactItem>()).Select(c => Pb.Listing(c.EntryID) ?? c.ContactName)) }.Where(x => !string.IsNullOrWhiteSpace(x)));
        public static string Text(TaskRec t) => string.Join(Environment.NewLine, new[] {
            t.Subject, $"{t.StartDate:d}" + (t.IsDueDateValid ? $", due {t.DueDate:d}" : ""), t.Comment,
            string.Join("; ", (t.ContactList ?? new List<CalContactItem>()).Select(c => Pb.Listing(c.EntryID) ?? c.ContactName)) }.Where(x => !string.IsNullOrWhiteSpace(x)));
    }
}

namespace ApiServer.Api
{
    public static class CalEdit
    {
        public static object NewApptGet(NewApptGetRequest r, Sess s)
        {
            var start = r.StartDate == default ? r.TimeNow : r.StartDate;
            return new NewApptGetResult { Item = new CalNewAppt {
                AssignedToUid = r.AssignedToUid ?? s.Uid, Subject = r.Subject, Comment = r.Comment, IsAllDay = r.IsAllDay, StartDate = r.IsAllDay ? start.Date : start,
                EndDate = r.IsAllDay ? start.Date : start.AddMinutes(r.DefaultDuration), ContactID = r.ContactID, IsContactValid = Pb.Listing(r.ContactID) != null, IsContactLinked = Pb.Listing(r.ContactID) != null,
                ContactName = Pb.Listing(r.ContactID), UserNames = Cal.Users(s) } };
        }

        public static object NewApptSave(NewApptSaveRequest r, Sess s)
        {
            var a = CalItems.NewAppt(r.Item, s);
            a.ContactList = r.Item.IsContactLinked ? CalItems.Contact(r.Item.ContactID) : new List<CalContactItem>();
            return new NewApptSaveResult { ApptID = a.ApptID, IsSaved = true, StartDate = a.StartDate };
        }

        public static object EditApptGet(EditApptGetRequest r, Sess s)
        {
            var a = Db.Copy(Cal.Appts.Get(r.ApptID));
            if (a == null) return new EditApptGetResult { ApptID = r.ApptID, NotFound = true };
            Cal.Refresh(a.CatList, a.ContactList);
            a.AssignedToName = Cal.Name(a.AssignedToUid); a.AssignedByName = Cal.Name(a.AssignedByUid); a.CreatedByName = Cal.Name(a.CreatedByUid);
            var rep = Cal.Repeats.Get(a.RepeatID);
            a.IsRepeating = rep != null; a.RepeatDescription = rep == null ? null : Cal.Describe(rep.Pattern);
            if (!r.GetContacts) a.ContactList = null;
            if (!r.GetCats) a.CatList = null;
            if (!r.GetReminders) a.ReminderList = null;
            return new EditApptGetResult { ApptID = a.ApptID, Item = Cal.Convert<CalEditAppt>(a), AlreadyDeleted = a.IsDeleted };
        }

        /// <summary>Saves only the parts the request flags; the client names the item in Item only.</summary>
        public static object EditApptSave(EditApptSaveRequest r, Sess s)
        {
            var a = Cal.Appts.Get(r.ApptID ?? r.Item?.ApptID);
            if (a == null) return new EditApptSaveResult { ApptID = r.ApptID, NotFound = true };
            var i = r.Item;
            if (r.SaveItem) { Cal.Except(a); a.Subject = i.Subject; a.Location = i.Location; a.Comment = i.Comment; a.IsAllDay = i.IsAllDay; a.StartDate = i.StartDate; a.EndDate = i.EndDate; a.Status = i.Status; a.IsPrivate = i.IsPrivate; }
            if (r.SaveContacts) a.ContactList = i.ContactList ?? new List<CalContactItem>();
            if (r.SaveCats) a.CatList = i.CatList ?? new List<CalCatItem>();
            if (r.SaveReminders) a.ReminderList = CalItems.Reminders(i.ReminderList, s, true, a.StartDate, a.IsAllDay);
            return new EditApptSaveResult { ApptID = a.ApptID, IsSaved = true };
        }

        public static object DeleteAppt(DeleteApptRequest r, Sess s)
        {
            var a = Cal.Appts.Get(r.ApptID);
            if (a != null) a.IsDeleted = true;
            return new DeleteApptResult { ApptID = r.ApptID, IsDeleted = a != null, NotFound = a == null };
        }

        public static object NewTaskGet(NewTaskGetRequest r, Sess s) => new NewTaskGetResult { Item = new CalNewTask {
            AssignedToUid = r.AssignedToUid ?? s.Uid, Subject = r.Subject, Comment = r.Comment, StartDate = (r.StartDate == default ? r.TimeNow : r.StartDate).Date,
            ContactID = r.ContactID, IsContactValid = Pb.Listing(r.ContactID) != null, IsContactLinked = Pb.Listing(r.ContactID) != null, ContactName = Pb.Listing(r.ContactID), UserNames = Cal.Users(s) } };

        public static object NewTaskSave(NewTaskSaveRequest r, Sess s)
        {
            var t = CalItems.NewTask(r.Item, s);
            t.ContactList = r.Item.IsContactLinked ? CalItems.Contact(r.Item.ContactID) : new List<CalContactItem>();
            return new NewTaskSaveResult { TaskID = t.TaskID, IsSaved = true, StartDate = t.StartDate };
        }

        public static object EditTaskGet(EditTaskGetRequest r, Sess s)
        {
            var t = Db.Copy(Cal.Tasks.Get(r.TaskID));
            if (t == null) return new EditTaskGetResult { TaskID = r.TaskID, NotFound = true };
            Cal.Refresh(t.CatList, t.ContactList);
            t.AssignedToName = Cal.Name(t.AssignedToUid); t.AssignedByName = Cal.Name(t.AssignedByUid); t.CreatedByName = Cal.Name(t.CreatedByUid);
            if (!r.GetContacts) t.ContactList = null;
            if (!r.GetCats) t.CatList = null;
            if (!r.GetReminders) t.ReminderList = null;
            return new EditTaskGetResult { TaskID = t.TaskID, Item = Cal.Convert<CalEditTask>(t), AlreadyDeleted = t.IsDeleted };
        }

        public static object EditTaskSave(EditTaskSaveRequest r, Sess s)
        {
            var t = Cal.Tasks.Get(r.TaskID ?? r.Item?.TaskID);
            if (t == null) return new EditTaskSaveResult { TaskID = r.TaskID, NotFound = true };
            var i = r.Item;
            if (r.SaveItem)
            {
                t.Subject = i.Subject; t.Comment = i.Comment; t.StartDate = i.StartDate; t.IsDueDateValid = i.IsDueDateValid; t.DueDate = i.DueDate;
                t.Priority = i.Priority; t.SubPriority = i.SubPriority; t.Status = i.Status; t.CompleteDate = i.CompleteDate; t.IsPrivate = i.IsPrivate;
            }
            if (r.SaveContacts) t.ContactList = i.ContactList ?? new List<CalContactItem>();
            if (r.SaveCats) t.CatList = i.CatList ?? new List<CalCatItem>();
            if (r.SaveReminders) t.ReminderList = CalItems.Reminders(i.ReminderList, s, false, t.StartDate, false);
            return new EditTaskSaveResult { TaskID = t.TaskID, IsSaved = true };
        }

        public static object DeleteTask(DeleteTaskRequest r, Sess s)
        {
            var t = Cal.Tasks.Get(r.TaskID);
            if (t != null) t.IsDeleted = true;
            return new DeleteTaskResult { TaskID = r.TaskID, IsDeleted = t != null, NotFound = t == null };
        }

        public static object ReassignApptGet(ReassignApptGetRequest r, Sess s)
        {
            var a = Cal.Appts.Get(r.ApptID);
            return a == null ? new ReassignApptGetResult { ApptID = r.ApptID, NotFound = true } : new ReassignApptGetResult {
                ApptID = a.ApptID, AssignedToUid = a.AssignedToUid, AssignedByUid = a.AssignedByUid, UserNames = Cal.Users(s), IsRepeatingInstance = a.RepeatID != null };
        }

        /// <summary>Moves the item to another user's calendar, or copies it there.</summary>
        public static object ReassignApptSave(ReassignApptSaveRequest r, Sess s)
        {
            var a = Cal.Appts.Get(r.ApptID);
            if (a == null) return new ReassignApptSaveResult { ApptID = r.ApptID, NotFound = true };
            var t = r.DoCopy ? CalItems.CopyAppt(a, s) : a;
            t.AssignedToUid = r.NewAssignedToUid ?? t.AssignedToUid; t.AssignedByUid = r.NewAssignedByUid ?? s.Uid;
            if (r.DoCopy) t.ReminderList.ForEach(x => { x.OwnerUid = t.AssignedToUid; x.OwnerName = Cal.Name(x.OwnerUid); });
            return new ReassignApptSaveResult { ApptID = a.ApptID, IsSaved = true, IsCopied = r.DoCopy, NewApptID = r.DoCopy ? t.ApptID : null, IsRepeatingInstance = a.RepeatID != null };
        }

        public static object ReassignTaskGet(ReassignTaskGetRequest r, Sess s)
        {
            var t = Cal.Tasks.Get(r.TaskID);
            return t == null ? new ReassignTaskGetResult { TaskID = r.TaskID, NotFound = true } : new ReassignTaskGetResult {
                TaskID = t.TaskID, AssignedToUid = t.AssignedToUid, AssignedByUid = t.AssignedByUid, UserNames = Cal.Users(s) };
        }

        public static object ReassignTaskSave(ReassignTaskSaveRequest r, Sess s)
        {
            var t = Cal.Tasks.Get(r.TaskID);
            if (t == null) return new ReassignTaskSaveResult { TaskID = r.TaskID, NotFound = true };
            var n = r.DoCopy ? CalItems.CopyTask(t, s) : t;
            n.AssignedToUid = r.NewAssignedToUid ?? n.AssignedToUid; n.AssignedByUid = r.NewAssignedByUid ?? s.Uid;
            if (r.DoCopy) n.ReminderList.ForEach(x => { x.OwnerUid = n.AssignedToUid; x.OwnerName = Cal.Name(x.OwnerUid); });
            return new ReassignTaskSaveResult { TaskID = t.TaskID, IsSaved = true, IsCopied = r.DoCopy, NewTaskID = r.DoCopy ? n.TaskID : null };
        }
    }
}

namespace ApiServer.Api
{
    using DorvaZa.CalItemAppt;

    public static class CalItemAppt
    {
        /// <summary>To a new date, keeping the length; the time too only with UseNewTime.</summary>
        public static object Move(MoveRequest r, Sess s)
        {
            var a = Cal.Appts.Get(r.ApptID);
            if (a == null) return new MoveResult { ApptID = r.ApptID, NotFound = true };
            var n = r.IsCopy ? CalItems.CopyAppt(a, s) : a;
            Cal.Except(n);
            var len = n.EndDate - n.StartDate;
            n.StartDate = r.UseNewTime ? r.NewStartDate : r.NewStartDate.Date + n.StartDate.TimeOfDay;
            n.EndDate = n.StartDate + len;
            return new MoveResult { ApptID = a.ApptID, NewApptID = n.ApptID, IsSaved = true };
        }

        public static object MoveToTask(MoveToTaskRequest r, Sess s)
        {
            var a = Cal.Appts.Get(r.ApptID);
            if (a == null) return new MoveToTaskResult { ApptID = r.ApptID, NotFound = true };
            var t = CalItems.NewTask(new TaskRec { Subject = a.Subject, Comment = a.Comment, StartDate = r.NewStartDate.Date, IsPrivate = a.IsPrivate, AssignedToUid = a.AssignedToUid,
                AssignedByUid = a.AssignedByUid, ContactList = a.ContactList, CatList = a.CatList }, s);
            if (!r.DoCopy) a.IsDeleted = true;
            return new MoveToTaskResult { ApptID = a.ApptID, NewTaskID = t.TaskID, IsSaved = true };
        }

        public static object Update(UpdateRequest r, Sess s)
        {
            var a = Cal.Appts.Get(r.ApptID);
            if (a != null && r.SetStatus) a.Status = r.Status;
            return new UpdateResult { ApptID = r.ApptID, IsSaved = a != null, NotFound = a == null };
        }

        public static object ContactLink(ContactLinkRequest r, Sess s)
        {
            var a = Cal.Appts.Get(r.ApptID);
            if (a == null) return new ContactLinkResult { ApptID = r.ApptID, EntryID = r.EntryID, NotFound = true };
            return new ContactLinkResult { ApptID = a.ApptID, EntryID = r.EntryID, IsSaved = true, IsAlreadyDone = CalItems.Link(a.ContactList, r.EntryID, r.DoDelete) };
        }

        public static object DeleteList(DeleteListRequest r, Sess s)
        {
            foreach (var id in r.ApptIDs ?? new List<string>()) if (Cal.Appts.Get(id) is ApptRec a) a.IsDeleted = true;
            return new DeleteListResult { IsSaved = true };
        }

        public static object FormatAsText(FormatAsTextRequest r, Sess s)
        {
            var a = Cal.Appts.Get(r.ApptID);
            return new FormatAsTextResult { ApptID = r.ApptID, NotFound = a == null, IsDeleted = a?.IsDeleted ?? false, FormattedText = a == null ? null : CalItems.Text(a) };
        }

        public static object SnoozeReminder(SnoozeReminderRequest r, Sess s)
        {
            var x = CalItems.Reminder(r.ReminderID).item;
            if (x != null) x.AlarmDate = r.NewAlarmDate;
            return new SnoozeReminderResult { ReminderID = r.ReminderID, IsSaved = x != null, NotFound = x == null };
        }

        public static object DismissReminder(DismissReminderRequest r, Sess s)
        {
            var x = CalItems.Reminder(r.ReminderID);
            x.list?.Remove(x.item);
            return new DismissReminderResult { ReminderID = r.ReminderID, IsSaved = x.item != null, NotFound = x.item == null };
        }
    }
}

namespace ApiServer.Api
{
    using DorvaZa.CalItemTask;

    public static class CalItemTask
    {
        public static object Move(MoveRequest r, Sess s)
        {
            var t = Cal.Tasks.Get(r.TaskID);
            if (t == null) return new MoveResult { TaskID = r.TaskID, NotFound = true };
            var n = r.IsCopy ? CalItems.CopyTask(t, s) : t;
            n.StartDate = r.NewStartDate.Date;
            return new MoveResult { TaskID = t.TaskID, NewTaskID = n.TaskID, IsSaved = true };
        }

        public static object MoveToAppt(MoveToApptRequest r, Sess s)
        {
            var t = Cal.Tasks.Get(r.TaskID);
            if (t == null) return new MoveToApptResult { TaskID = r.TaskID, NotFound = true };
            var start = r.IsAllDay ? r.NewStartDate.Date : r.NewStartDate;
            var a = CalItems.NewAppt(new ApptRec { Subject = t.Subject, Comment = t.Comment, IsAllDay = r.IsAllDay, StartDate = start, EndDate = r.IsAllDay ? start : start.AddHours(1),
                IsPrivate = t.IsPrivate, AssignedToUid = t.AssignedToUid, AssignedByUid = t.AssignedByUid, ContactList = t.ContactList, CatList = t.CatList }, s);
            if (!r.DoCopy) t.IsDeleted = true;
            return new MoveToApptResult { TaskID = t.TaskID, NewApptID = a.ApptID, IsSaved = true };
        }

        /// <summary>Priority, and the done flag with its date.</summary>
        public static object Update(UpdateRequest r, Sess s)
        {
            var t = Cal.Tasks.Get(r.TaskID);
            if (t == null) return new UpdateResult { TaskID = r.TaskID, NotFound = true };
            if (r.SetPriority) t.Priority = r.Priority;
            if (r.SetIsDone) { t.Status = r.IsDone ? 1 : 0; t.CompleteDate = r.IsDone ? (r.DoneDate == default ? Cal.Now : r.DoneDate) : default; }
            return new UpdateResult { TaskID = t.TaskID, IsSaved = true };
        }

        public static object ContactLink(ContactLinkRequest r, Sess s)
        {
            var t = Cal.Tasks.Get(r.TaskID);
            if (t == null) return new ContactLinkResult { TaskID = r.TaskID, EntryID = r.EntryID, NotFound = true };
            return new ContactLinkResult { TaskID = t.TaskID, EntryID = r.EntryID, IsSaved = true, IsAlreadyDone = CalItems.Link(t.ContactList, r.EntryID, r.DoDelete) };
        }

        public static object DeleteList(DeleteListRequest r, Sess s)
        {
            foreach (var id in r.TaskIDs ?? new List<string>()) if (Cal.Tasks.Get(id) is TaskRec t) t.IsDeleted = true;
            return new DeleteListResult { IsSaved = true };
        }

        public static object FormatAsText(FormatAsTextRequest r, Sess s)
        {
            var t = Cal.Tasks.Get(r.TaskID);
            return new FormatAsTextResult { TaskID = r.TaskID, NotFound = t == null, IsDeleted = t?.IsDeleted ?? false, FormattedText = t == null ? null : CalItems.Text(t) };
        }

        public static object SnoozeReminder(SnoozeReminderRequest r, Sess s) =>
            Cal.Convert<SnoozeReminderResult>(CalItemAppt.SnoozeReminder(Cal.Convert<DorvaZa.CalItemAppt.SnoozeReminderRequest>(r), s));

        public static object DismissReminder(DismissReminderRequest r, Sess s) =>
            Cal.Convert<DismissReminderResult>(CalItemAppt.DismissReminder(Cal.Convert<DorvaZa.CalItemAppt.DismissReminderRequest>(r), s));
    }
}
