// Web API stand-in (see ../Program.cs): the calendar's views, read from the stores in ../Cal.cs.
using System;
using System.Collections.Generic;
using System.Linq;

namespace ApiServer.Api
{
    using DorvaZa.CalView;

    public static class CalView
    {
        public static object Day(DayRequest r, Sess s) => Cal.Day(r, s);

        public static object Days(DaysRequest r, Sess s)
        {
            var day = Cal.Convert<DayRequest>(r);
            var days = Enumerable.Range(0, Math.Max(1, r.TotalDays)).Select(i => { day.ViewDate = r.ViewDate.Date.AddDays(i); return Cal.Day(day, s); }).ToList();
            var uid = r.AssignedToUid ?? s.Uid;
            return new DaysResult { AssignedToUid = uid, AssignedToName = Cal.Name(uid), IsAssignedToMe = Db.Same(uid, s.Uid), MyUid = s.Uid,
                ViewDate = r.ViewDate.Date, TotalDays = days.Count, TodayDate = Cal.Today(r.TodayDate), Days = days };
        }

        /// <summary>The month's day colours and appointments; tasks done in it, and open ones begun by its end (the client shows late ones on today).</summary>
        public static object Month(MonthRequest r, Sess s)
        {
            string uid = r.AssignedToUid ?? s.Uid;
            var start = new DateTime(r.Year, r.Month, 1);
            var end = start.AddMonths(1);
            return new MonthResult
            {
                AssignedToUid = uid, AssignedToName = Cal.Name(uid), IsAssignedToMe = Db.Same(uid, s.Uid), MyUid = s.Uid, StartDate = start, TotalDays = (end - start).Days,
                DayColors = !r.GetDayColors ? null : Cal.ColorDates.Where(c => Db.Same(c.OwnerUid, uid) && c.ColorDate >= start && c.ColorDate < end && Cal.Colors.ContainsKey(c.ColorID))
                    .Select(c => new MonthDayColor { ColorDate = c.ColorDate.Date, ColorID = c.ColorID, ColorBackground = Cal.Colors[c.ColorID].ColorBack }).ToList(),
                Appts = !r.GetAppts ? null : Cal.Occurring(a => Db.Same(a.AssignedToUid, uid), start, end, r.GetItemIsDeleted, r.FilterByCalCatIDs)
                    .Select(o => new MonthAppt { ApptID = o.a.ApptID, StartDate = o.st, EndDate = o.en, IsAllDay = o.a.IsAllDay, Subject = o.a.Subject }).ToList(),
                Tasks = !r.GetTasks ? null : Cal.Tasks.Values.Where(t => Db.Same(t.AssignedToUid, uid) && (r.GetItemIsDeleted || !t.IsDeleted) && Cal.InCats(t.CatList, r.FilterByCalCatIDs)
                        && (t.Status == 1 ? t.CompleteDate >= start && t.CompleteDate < end : t.StartDate < end)).OrderBy(t => t.StartDate)
                    .Select(t => new MonthTask { TaskID = t.TaskID, StartDate = t.StartDate, CompleteDate = t.CompleteDate, IsStatusComplete = t.Status == 1, Subject = t.Subject }).ToList()
            };
        }

        /// <summary>The caller's categories by name (OwnerUid is not used).</summary>
        public static object CatList(CatListRequest r, Sess s) => new CatListResult
        {
            OwnerUid = s.Uid,
            CatList = Cal.Cats.Values.Where(c => Db.Same(c.OwnerUid, s.Uid) && !(r.ActiveOnly && c.IsInactive)).OrderBy(c => c.CatName)
                .Select(c => new CatItem { OwnerUid = c.OwnerUid, CatID = c.CalCatID, Name = c.CatName, IsInactive = c.IsInactive, IsColored = c.IsColored, ColorBack = c.ColorBack, ColorFore = c.ColorFore }).ToList()
        };

        /// <summary>The active user's alarms due between the two dates, none before its time (a snoozed one stays away); old ones dropped first when asked.</summary>
        public static object ReminderList(ReminderListRequest r, Sess s)
        {
            DateTime d0 = r.InclusiveStartDate.Date, d1 = r.InclusiveEndDate.Date.AddDays(1);
            if (d1 > Cal.Now) d1 = Cal.Now;
            foreach (var l in Cal.Appts.Values.Select(a => a.ReminderList).Concat(Cal.Tasks.Values.Select(t => t.ReminderList)).Where(l => l != null && r.DeleteOldReminders))
                l.RemoveAll(x => Db.Same(x.OwnerUid, s.Uid) && x.AlarmDate < d0);
            Func<DorvaZa.CalEdit.CalReminderItem, bool> due = x => Db.Same(x.OwnerUid, s.Uid) && x.AlarmDate >= d0 && x.AlarmDate < d1;
            return new ReminderListResult
            {
                OwnerUid = s.Uid, InclusiveStartDate = r.InclusiveStartDate, InclusiveEndDate = r.InclusiveEndDate,
                ApptReminders = (from a in Cal.Appts.Values from x in a.ReminderList ?? new List<DorvaZa.CalEdit.CalReminderItem>() where due(x) orderby x.AlarmDate
                                 select new ReminderItemAppt { ReminderID = x.ReminderID, AlarmDate = x.AlarmDate, ApptID = a.ApptID, IsDeleted = a.IsDeleted, Subject = a.Subject, IsAllDay = a.IsAllDay, StartDate = a.StartDate }).ToList(),
                TaskReminders = (from t in Cal.Tasks.Values from x in t.ReminderList ?? new List<DorvaZa.CalEdit.CalReminderItem>() where due(x) orderby x.AlarmDate
                                 select new ReminderItemTask { ReminderID = x.ReminderID, AlarmDate = x.AlarmDate, TaskID = t.TaskID, IsDeleted = t.IsDeleted, Subject = t.Subject, StartDate = t.StartDate,
                                     IsStatusComplete = t.Status == 1, CompleteDate = t.CompleteDate, IsDueDateValid = t.IsDueDateValid, DueDate = t.DueDate }).ToList()
            };
        }

        /// <summary>Items in the date window that pass the contact, category and text filters.</summary>
        public static object Search(SearchRequest r, Sess s)
        {
            string uid = r.AssignedToUid ?? s.Uid;
            DateTime d0 = r.SearchDate.Date, d1 = d0.AddDays(Math.Max(1, r.TotalDays));
            var eids = (r.FilterByContactLinks ?? "").Split(';').Where(x => x.Trim().Length > 0).ToList();
            Func<List<DorvaZa.CalEdit.CalContactItem>, bool> linked = l => eids.Count == 0 || (l ?? new List<DorvaZa.CalEdit.CalContactItem>()).Any(c => eids.Any(e => Db.Same(e.Trim(), c.EntryID)));
            Func<string, string, bool> text = (subj, comm) =>
            {
                string q = r.TextFilterByString ?? "", sj = subj ?? "", cm = comm ?? "";
                if (q.Length == 0 || r.TextFilterBy == SearchRequest.TextFilterBy_Enum.None) return true;
                int k = (int)r.TextFilterBy - 1;
                Func<string, bool> m = x => k / 3 == 0 ? x.Equals(q, StringComparison.OrdinalIgnoreCase)
                    : k / 3 == 1 ? x.StartsWith(q, StringComparison.OrdinalIgnoreCase) : x.IndexOf(q, StringComparison.OrdinalIgnoreCase) >= 0;
                return k % 3 == 0 ? m(sj) : k % 3 == 1 ? m(cm) : m(sj) || m(cm);
            };
            return new SearchResult
            {
                AssignedToUid = uid, AssignedToName = Cal.Name(uid), IsAssignedToMe = Db.Same(uid, s.Uid), MyUid = s.Uid, StartDate = d0, TotalDays = (d1 - d0).Days, TodayDate = Cal.Today(r.TodayDate),
                Appts = !r.SearchAppts ? null : Cal.Occurring(a => (Db.Same(a.AssignedToUid, uid) || r.GetItemAssignedByMe && Db.Same(a.AssignedByUid, s.Uid)) && linked(a.ContactList) && text(a.Subject, a.Comment),
                        d0, d1, r.GetItemIsDeleted, r.FilterByCalCatIDs)
                    .Select(o => new SearchAppt { ViewDate = o.st.Date, Appt = Cal.View(o.a, o.st, r.GetItemContactLinks, r.GetItemCatLinks) }).ToList(),
                Tasks = !r.SearchTasks ? null : Cal.Tasks.Values.Where(t => (Db.Same(t.AssignedToUid, uid) || r.GetItemAssignedByMe && Db.Same(t.AssignedByUid, s.Uid)) && (r.GetItemIsDeleted || !t.IsDeleted)
                        && t.StartDate >= d0 && t.StartDate < d1 && linked(t.ContactList) && Cal.InCats(t.CatList, r.FilterByCalCatIDs) && text(t.Subject, t.Comment)).OrderBy(t => t.StartDate)
                    .Select(t => new SearchTask { ViewDate = t.StartDate.Date, Task = Cal.View(t, r.GetItemContactLinks, r.GetItemCatLinks) }).ToList()
            };
        }
    }
}

namespace ApiServer.Api
{
    using DorvaZa.CalCat;

    public static class CalCat
    {
        public static object Add(AddRequest r, Sess s)
        {
            var c = r.CalCat;
            c.OwnerUid = c.OwnerUid ?? s.Uid;
            c.CalCatID = Cal.Cats.Add(c);
            return new AddResult { CalCatID = c.CalCatID, OwnerUid = c.OwnerUid, IsSaved = true };
        }

        public static object GetItem(GetItemRequest r, Sess s) =>
            new GetItemResult { CalCatID = r.CalCatID, CalCat = Db.Copy(Cal.Cats.Get(r.CalCatID)), NotFound = Cal.Cats.Get(r.CalCatID) == null };

        public static object Update(UpdateRequest r, Sess s)
        {
            var old = Cal.Cats.Get(r.CalCat?.CalCatID);
            if (old == null) return new UpdateResult { CalCatID = r.CalCat?.CalCatID, NotFound = true };
            r.CalCat.OwnerUid = old.OwnerUid;
            Cal.Cats[old.CalCatID] = r.CalCat;
            return new UpdateResult { CalCatID = old.CalCatID, IsSaved = true };
        }
    }
}

namespace ApiServer.Api
{
    using DorvaZa.CalDayColor;

    public static class CalDayColor
    {
        public static object DayColorList(DayColorListRequest r, Sess s) => new DayColorListResult
        {
            OwnerUid = r.OwnerUid ?? s.Uid,
            DayColors = Db.Copy(Cal.Colors.Values.Where(c => Db.Same(c.OwnerUid, r.OwnerUid ?? s.Uid)).OrderBy(c => c.ColorName).ToList())
        };

        public static object Add(AddRequest r, Sess s)
        {
            var c = r.DayColor;
            c.OwnerUid = c.OwnerUid ?? s.Uid;
            c.EditDate = Cal.Now; c.EditUtcDate = DateTime.UtcNow;
            c.ColorID = Cal.Colors.Add(c);
            return new AddResult { ColorID = c.ColorID, OwnerUid = c.OwnerUid, IsSaved = true };
        }

        public static object Update(UpdateRequest r, Sess s)
        {
            var old = Cal.Colors.Get(r.DayColor?.ColorID);
            if (old == null) return new UpdateResult { ColorID = r.DayColor?.ColorID, NotFound = true };
            r.DayColor.OwnerUid = old.OwnerUid;
            r.DayColor.EditDate = Cal.Now; r.DayColor.EditUtcDate = DateTime.UtcNow;
            Cal.Colors[old.ColorID] = r.DayColor;
            return new UpdateResult { ColorID = old.ColorID, IsSaved = true };
        }
    }
}

namespace ApiServer.Api
{
    using DorvaZa.CalColorDate;

    public static class CalColorDate
    {
        public static object ColorDateList(ColorDateListRequest r, Sess s)
        {
            string uid = r.OwnerUid ?? s.Uid;
            DateTime d0 = r.StartDate.Date, d1 = d0.AddDays(Math.Max(1, r.TotalDays));
            return new ColorDateListResult
            {
                OwnerUid = uid, StartDate = r.StartDate, TotalDays = r.TotalDays, IncludeInactive = r.IncludeInactive,
                ColorDates = (from l in Cal.ColorDates
                              let k = Cal.Colors.Get(l.ColorID)
                              where k != null && Db.Same(l.OwnerUid, uid) && l.ColorDate >= d0 && l.ColorDate < d1 && (r.IncludeInactive || !k.IsInactive)
                              orderby l.ColorDate, k.ColorName
                              select new ColorDateItem { ColorDate = l.ColorDate, ColorID = k.ColorID, ColorName = k.ColorName, ColorBack = k.ColorBack, ColorFore = k.ColorFore, IsInactive = k.IsInactive }).ToList()
            };
        }

        /// <summary>Links and unlinks the caller's colours to dates.</summary>
        public static object UpdateLinks(UpdateLinksRequest r, Sess s)
        {
            foreach (var l in r.DeleteColors ?? new List<ColorDateLink>())
                Cal.ColorDates.RemoveAll(c => Db.Same(c.OwnerUid, s.Uid) && Db.Same(c.ColorID, l.ColorID) && c.ColorDate == l.ColorDate.Date);
            foreach (var l in r.AddColors ?? new List<ColorDateLink>())
                if (!Cal.ColorDates.Any(c => Db.Same(c.OwnerUid, s.Uid) && Db.Same(c.ColorID, l.ColorID) && c.ColorDate == l.ColorDate.Date))
                    Cal.ColorDates.Add(new ColorLink { OwnerUid = s.Uid, ColorID = l.ColorID, ColorDate = l.ColorDate.Date });
            return new UpdateLinksResult { IsSaved = true };
        }
    }
}
