// Calendar stores of the web API stand-in (see Program.cs): appointments, tasks, repeat series, categories,
// day colours and their dates, and what the views read from them.
using System;
using System.Collections.Generic;
using System.Linq;
using DorvaZa.CalEdit;
using DorvaZa.CalView;
using DorvaZa.CalRepeat;
using Newtonsoft.Json;

namespace ApiServer
{
    /// <summary>An appointment, or one occurrence of a series (RepeatID); an occurrence changed on its own is an exception from its first start.</summary>
    public class ApptRec : CalEditAppt { public bool IsDeleted { get; set; } public DateTime RepeatExceptionStartDate { get; set; } }
    public class TaskRec : CalEditTask { public bool IsDeleted { get; set; } }
    /// <summary>A series: the appointment ApptID repeats on the pattern's dates, each date an appointment of its own.</summary>
    public class RepeatRec { public string RepeatID, ApptID; public RepeatPattern Pattern; }
    public class ColorLink { public string OwnerUid, ColorID; public DateTime ColorDate; }

    public static class Cal
    {
        public static Table<ApptRec> Appts = new Table<ApptRec>();
        public static Table<TaskRec> Tasks = new Table<TaskRec>();
        public static Table<RepeatRec> Repeats = new Table<RepeatRec>();
        public static Table<DorvaZa.CalCat.CalCatEditItem> Cats = new Table<DorvaZa.CalCat.CalCatEditItem>();
        public static Table<DorvaZa.CalDayColor.DayColorItem> Colors = new Table<DorvaZa.CalDayColor.DayColorItem>();
        public static List<ColorLink> ColorDates = new List<ColorLink>();
        public const int RepeatCountMax = 500;

        public static DateTime Now => DateTime.SpecifyKind(DateTime.Now, DateTimeKind.Unspecified);
        public static DateTime Today(DateTime d) => d == default ? Now.Date : d.Date;
        public static string Name(string uid) { var u = Db.UserOf(uid); return u == null ? "" : (u.First + " " + u.Last).Trim(); }
        /// <summary>The user and those the user acts for, as the edit forms offer them.</summary>
        public static List<DorvaZa.UserName.UserNameItem> Users(Sess s) =>
            Db.Acc.Users.Where(u => u == s.User || s.User.ProxyTo.Any(n => Db.Same(n, u.UserName))).Select(Api.UserName.Item).ToList();
        public static T Convert<T>(object o) => JsonConvert.DeserializeObject<T>(JsonConvert.SerializeObject(o));

        /// <summary>Names and colours as stored now, for items that keep only IDs.</summary>
        public static void Refresh(List<CalCatItem> cats, List<CalContactItem> contacts)
        {
            foreach (var c in cats ?? new List<CalCatItem>())
                if (Cats.Get(c.CalCatID) is var k && k != null) { c.CatName = k.CatName; c.IsInactive = k.IsInactive; c.IsColored = k.IsColored; c.ColorBack = k.ColorBack; c.ColorFore = k.ColorFore; }
            foreach (var c in contacts ?? new List<CalContactItem>()) c.ContactName = Pb.Listing(c.EntryID) ?? c.ContactName;
        }

        public static bool InCats(List<CalCatItem> cats, string filter) =>
            string.IsNullOrWhiteSpace(filter) || (cats ?? new List<CalCatItem>()).Any(c => filter.Split(';', ',').Any(f => Db.Same(f.Trim(), c.CalCatID)));

        /// <summary>The dates of a pattern, up to its stop date or count (RepeatCountMax when open ended).</summary>
        public static List<DateTime> Dates(RepeatPattern p, out bool overflow)
        {
            var list = new List<DateTime>();
            int n = Math.Max(1, p.Interval);
            bool stop = p.StopDate > p.StartDate.AddDays(-1) && p.StopDate != default;
            for (var d = p.StartDate.Date; list.Count <= RepeatCountMax && (!stop || d <= p.StopDate) && (p.OccurCount <= 0 || list.Count < p.OccurCount) && d.Year <= 2099; d = d.AddDays(1))
                if (Hits(p, d, n)) list.Add(d);
            overflow = list.Count > RepeatCountMax;
            if (overflow) list.RemoveAt(list.Count - 1);
            return list;
        }

        static bool Hits(RepeatPattern p, DateTime d, int n)
        {
            var s = p.StartDate.Date;
            int months = (d.Year - s.Year) * 12 + d.Month - s.Month;
            switch (p.Frequency)
            {
                case RepeatPattern.Frequency_Enum.Daily:
                    return p.IsRelative && p.RelDayOfWeek == RepeatPattern.RelDayOfWeek_Enum.Weekday ? IsDay(d, RepeatPattern.RelDayOfWeek_Enum.Weekday) : (d - s).Days % n == 0;
                case RepeatPattern.Frequency_Enum.Weekly:
                    var on = new[] { p.OnSunday, p.OnMonday, p.OnTuesday, p.OnWednesday, p.OnThursday, p.OnFriday, p.OnSaturday };
                    if (!on.Any(x => x)) on[(int)s.DayOfWeek] = true;
                    return on[(int)d.DayOfWeek] && ((d.AddDays(-(int)d.DayOfWeek) - s.AddDays(-(int)s.DayOfWeek)).Days / 7) % n == 0;
                case RepeatPattern.Frequency_Enum.Monthly:
                    return months % n == 0 && OnDayOfMonth(p, d, s);
                default:
                    return months % (12 * n) == 0 && OnDayOfMonth(p, d, s);
            }
        }

        static bool OnDayOfMonth(RepeatPattern p, DateTime d, DateTime s)
        {
            if (!p.IsRelative) return d.Day == Math.Min(s.Day, DateTime.DaysInMonth(d.Year, d.Month));
            var days = Enumerable.Range(1, DateTime.DaysInMonth(d.Year, d.Month)).Select(i => new DateTime(d.Year, d.Month, i)).Where(x => IsDay(x, p.RelDayOfWeek)).ToList();
            return days.Count > 0 && d == (p.RelWkInMonth == RepeatPattern.RelWkInMonth_Enum.Last ? days.Last() : days[Math.Min((int)p.RelWkInMonth, days.Count - 1)]);
        }

        static bool IsDay(DateTime d, RepeatPattern.RelDayOfWeek_Enum k)
        {
            bool weekend = d.DayOfWeek == DayOfWeek.Saturday || d.DayOfWeek == DayOfWeek.Sunday;
            return k == RepeatPattern.RelDayOfWeek_Enum.Day || (k == RepeatPattern.RelDayOfWeek_Enum.Weekday ? !weekend
                : k == RepeatPattern.RelDayOfWeek_Enum.WeekendDay ? weekend : (int)d.DayOfWeek == (int)k - 3);
        }

        /// <summary>An occurrence changed on its own becomes an exception from the start it had.</summary>
        public static void Except(ApptRec a) { if (a.RepeatID != null && !a.IsRepeatException) { a.IsRepeatException = true; a.RepeatExceptionStartDate = a.StartDate; } }

        public static string Describe(RepeatPattern p) =>
            $"{p.Frequency}, every {Math.Max(1, p.Interval)}, from {p.StartDate:d}" + (p.OccurCount > 0 ? $", {p.OccurCount} times" : p.StopDate != default ? $" to {p.StopDate:d}" : "");

        static readonly string[] ApptStatus = { "", "Done", "Rescheduled", "Canceled", "Confirmed", "Unconfirmed", "No Show" };
        static readonly string[] TaskStatus = { "Not Started", "Complete/Done", "In Progress", "Waiting", "Deferred" };

        public static CalAppt View(ApptRec a, DateTime start, bool links, bool cats)
        {
            var v = Convert<CalAppt>(a);
            v.StartDate = start; v.EndDate = start + (a.EndDate - a.StartDate);
            v.AssignedToUserName = Name(a.AssignedToUid); v.AssignedByUserName = Name(a.AssignedByUid); v.CreatedByUserName = Name(a.CreatedByUid);
            v.CreateDate = a.CreatedByDate; v.CreateUtcDate = a.CreatedByUtcDate;
            v.IsRepeatInstance = a.RepeatID != null;
            v.IsStatusDone = a.Status == 1; v.IsStatusRescheduled = a.Status == 2; v.IsStatusCanceled = a.Status == 3;
            v.IsStatusConfirmed = a.Status == 4; v.IsStatusUnconfirmed = a.Status == 5; v.IsStatusNoShow = a.Status == 6;
            v.StatusText = ApptStatus[Math.Max(0, Math.Min(6, a.Status))];
            v.IsReminderSet = a.ReminderList?.Count > 0;
            v.ContactLinks = links ? ContactLinks(a.ApptID, true, a.ContactList) : null;
            v.CatLinks = cats ? CatLinks(a.ApptID, true, a.CatList) : null;
            return v;
        }

        public static CalTask View(TaskRec t, bool links, bool cats)
        {
            var v = Convert<CalTask>(t);
            v.AssignedToUserName = Name(t.AssignedToUid); v.AssignedByUserName = Name(t.AssignedByUid); v.CreatedByUserName = Name(t.CreatedByUid);
            v.CreateDate = t.CreatedByDate; v.CreateUtcDate = t.CreatedByUtcDate; v.DoneDate = t.CompleteDate;
            v.IsStatusNotStarted = t.Status == 0; v.IsStatusDone = t.Status == 1; v.IsStatusInProgress = t.Status == 2;
            v.IsStatusWaiting = t.Status == 3; v.IsStatusDeferred = t.Status == 4;
            v.StatusText = TaskStatus[Math.Max(0, Math.Min(4, t.Status))];
            v.IsPriorityHigh = t.Priority > 0; v.IsPriorityLow = t.Priority < 0; v.PrioritySub = t.SubPriority;
            v.IsReminderSet = t.ReminderList?.Count > 0;
            v.ContactLinks = links ? ContactLinks(t.TaskID, false, t.ContactList) : null;
            v.CatLinks = cats ? CatLinks(t.TaskID, false, t.CatList) : null;
            return v;
        }

        static List<ContactCalLink> ContactLinks(string id, bool appt, List<CalContactItem> list) => (list ?? new List<CalContactItem>()).Select(c =>
        {
            var p = Pb.Contacts.Get(c.EntryID);
            return new ContactCalLink { ItemID = id, ItemIsAppt = appt, ContactID = c.EntryID, FirstName = p?.Name?.First ?? c.ContactName,
                LastName = p?.Name?.Last, Company = p?.Name?.Company, IsContactDeleted = p == null || p.IsDeleted };
        }).ToList();

        static List<CatLink> CatLinks(string id, bool appt, List<CalCatItem> list) => (list ?? new List<CalCatItem>()).Select(c => Cats.Get(c.CalCatID)).Where(k => k != null)
            .Select(k => new CatLink { ItemID = id, ItemIsAppt = appt, CatID = k.CalCatID, Name = k.CatName, IsInactive = k.IsInactive, IsColored = k.IsColored, ColorBack = k.ColorBack, ColorFore = k.ColorFore }).ToList();

        /// <summary>Every appointment (a series' occurrences each) that touches [d0, d1), deleted ones only when asked.</summary>
        public static IEnumerable<(ApptRec a, DateTime st, DateTime en)> Occurring(Func<ApptRec, bool> who, DateTime d0, DateTime d1, bool deleted, string cats) =>
            from a in Appts.Values
            where who(a) && (deleted || !a.IsDeleted) && InCats(a.CatList, cats)
            let st = a.StartDate
            let en = st + (a.EndDate - a.StartDate)
            let last = a.IsAllDay ? (en > st && en.TimeOfDay == TimeSpan.Zero ? en.AddTicks(-1) : en).Date.AddDays(1) : en
            where st < d1 && (last > d0 || st >= d0)
            orderby a.IsAllDay descending, st
            select (a, st, en);

        public static List<DayColor> DayColorsOn(string uid, DateTime d) => ColorDates.Where(c => Db.Same(c.OwnerUid, uid) && c.ColorDate.Date == d.Date)
            .Select(c => Colors.Get(c.ColorID)).Where(k => k != null)
            .Select(k => new DayColor { ColorID = k.ColorID, ColorName = k.ColorName, ColorText = k.ColorFore, ColorBackground = k.ColorBack, IsInactive = k.IsInactive }).ToList();

        public static DayResult Day(DayRequest r, Sess s)
        {
            string uid = r.AssignedToUid ?? s.Uid;
            DateTime d = r.ViewDate.Date, today = Today(r.TodayDate);
            bool links = r.GetItemContactLinks, cats = r.GetItemCatLinks;
            var res = new DayResult
            {
                AssignedToUid = uid, AssignedToName = Name(uid), IsAssignedToMe = Db.Same(uid, s.Uid), MyUid = s.Uid, ViewDate = d, TodayDate = today,
                DayColors = r.GetDayColors ? DayColorsOn(uid, d) : null,
                DaysInFuture = r.FutureNotDoneDayCount, DaysInPast = r.PastDoneDayCount
            };
            if (r.GetAppts)
            {
                var mine = Occurring(a => Db.Same(a.AssignedToUid, uid), d, d.AddDays(1), r.GetItemIsDeleted, r.FilterByCalCatIDs).ToList();
                res.AllDayAppts = mine.Where(o => o.a.IsAllDay).Select(o => new DayAppt { ViewDate = d, Appt = View(o.a, o.st, links, cats), IsValidAppt = true }).ToList();
                var timed = mine.Where(o => !o.a.IsAllDay).Select(o => Slot(o.a, o.st, o.en, d, links, cats, mine)).ToList();
                if (r.InsertSchedule) timed = Schedule(timed, r, d);
                res.ScheduledAppts = timed;
                if (r.GetItemAssignedByMe)
                    res.ApptsAssignedByMe = Occurring(a => Db.Same(a.AssignedByUid, s.Uid) && !Db.Same(a.AssignedToUid, s.Uid), d, d.AddDays(1), r.GetItemIsDeleted, r.FilterByCalCatIDs)
                        .Select(o => Slot(o.a, o.st, o.en, d, links, cats, null)).ToList();
            }
            if (r.GetTasks)
            {
                Func<Func<TaskRec, bool>, List<DayTask>> tasks = f => Tasks.Values.Where(t => (r.GetItemIsDeleted || !t.IsDeleted) && InCats(t.CatList, r.FilterByCalCatIDs) && f(t))
                    .OrderByDescending(t => t.Priority).ThenBy(t => t.SubPriority).ThenBy(t => t.StartDate).Select(t => new DayTask { ViewDate = d, Task = View(t, links, cats) }).ToList();
                Func<TaskRec, bool> open = t => t.Status != 1 && (d == today ? t.StartDate.Date <= d : t.StartDate.Date == d);
                res.TasksToDo = tasks(t => Db.Same(t.AssignedToUid, uid) && open(t));
                res.TasksDoneOnViewDate = tasks(t => Db.Same(t.AssignedToUid, uid) && t.Status == 1 && t.CompleteDate.Date == d);
                if (r.GetItemAssignedByMe) res.TasksAssignedByMe = tasks(t => Db.Same(t.AssignedByUid, s.Uid) && !Db.Same(t.AssignedToUid, s.Uid) && open(t));
                res.TasksInFuture = tasks(t => Db.Same(t.AssignedToUid, uid) && t.Status != 1 && t.StartDate.Date > d && t.StartDate.Date <= d.AddDays(r.FutureNotDoneDayCount));
                res.TasksDoneInPast = tasks(t => Db.Same(t.AssignedToUid, uid) && t.Status == 1 && t.CompleteDate.Date < d && t.CompleteDate.Date >= d.AddDays(-r.PastDoneDayCount));
            }
            return res;
        }

        static DayAppt Slot(ApptRec a, DateTime st, DateTime en, DateTime d, bool links, bool cats, List<(ApptRec a, DateTime st, DateTime en)> all)
        {
            var d0 = st < d ? d : st;
            var d1 = en >= d.AddDays(1) ? d.AddDays(1).AddMinutes(-1) : en;
            return new DayAppt
            {
                ViewDate = d, Appt = View(a, st, links, cats), IsValidAppt = true,
                TimeslotContinuesFromPrevDay = st < d, TimeslotContinuesToNextDay = en > d.AddDays(1),
                TimeslotStartHour = d0.Hour, TimeslotStartMinute = d0.Minute, TimeslotEndHour = d1.Hour, TimeslotEndMinute = d1.Minute, TimeslotIsBusy = true,
                TimeslotIsConflict = all != null && all.Any(o => !o.a.IsAllDay && !(o.a == a && o.st == st) && o.st < en && o.en > st)
            };
        }

        /// <summary>Blank timeslots between the schedule's hours, where no appointment starts, in time order.</summary>
        static List<DayAppt> Schedule(List<DayAppt> appts, DayRequest r, DateTime d)
        {
            int step = r.ScheduleIntervalMinutes > 0 ? r.ScheduleIntervalMinutes : 60;
            var list = new List<DayAppt>(appts);
            for (var t = d.AddHours(r.ScheduleStartHour); t < d.AddHours(r.ScheduleEndHour) || (r.IncludeScheduleEndHour && t == d.AddHours(r.ScheduleEndHour)); t = t.AddMinutes(step))
            {
                Func<DayAppt, DateTime> at = x => d.AddHours(x.TimeslotStartHour).AddMinutes(x.TimeslotStartMinute);
                if (appts.Any(x => at(x) >= t && at(x) < t.AddMinutes(step))) continue;
                var e = t.AddMinutes(step);
                list.Add(new DayAppt { ViewDate = d, TimeslotStartHour = t.Hour, TimeslotStartMinute = t.Minute, TimeslotEndHour = e.Hour, TimeslotEndMinute = e.Minute,
                    TimeslotIsBusy = appts.Any(x => at(x) < t && d.AddHours(x.TimeslotEndHour).AddMinutes(x.TimeslotEndMinute) > t) });
            }
            return list.OrderBy(x => x.TimeslotStartHour * 60 + x.TimeslotStartMinute).ThenBy(x => x.IsValidAppt).ToList();
        }
    }
}
