// Web API stand-in (see ../Program.cs): repeat series, print layouts and the activity log.
using System;
using System.Collections.Generic;
using System.Linq;

namespace ApiServer.Api
{
    using DorvaZa.CalRepeat;

    public static class CalRepeat
    {
        public static object Calculate(CalculateRequest r, Sess s)
        {
            var dates = Cal.Dates(r.Pattern, out bool over);
            return new CalculateResult { RepeatCountMax = Cal.RepeatCountMax, RepeatOverflow = over, RepeatDates = dates, PatternUpdated = r.Pattern };
        }

        static IEnumerable<ApptRec> Of(RepeatRec rep) => Cal.Appts.Values.Where(a => Db.Same(a.RepeatID, rep.RepeatID)).ToList();
        static DateTime On(ApptRec a) => (a.IsRepeatException ? a.RepeatExceptionStartDate : a.StartDate).Date;

        /// <summary>
        /// One appointment per date of the series, each with its own ID (that ID is how the client opens, moves or deletes one
        /// occurrence); a missing date gets a copy of the first, at its time of day; occurrences past the series' end go.
        /// </summary>
        static void Spread(RepeatRec rep)
        {
            var dates = Cal.Dates(rep.Pattern, out _);
            var all = Of(rep);
            foreach (var a in all.Where(a => a.ApptID != rep.ApptID && !dates.Contains(On(a)))) Cal.Appts.Remove(a.ApptID);
            var first = Cal.Appts.Get(rep.ApptID);
            foreach (var d in dates.Where(d => !all.Any(a => On(a) == d)))
            {
                var c = Db.Copy(first);
                c.StartDate = d + first.StartDate.TimeOfDay; c.EndDate = c.StartDate + (first.EndDate - first.StartDate);
                c.IsDeleted = c.IsRepeatException = false; c.ReminderList = new List<DorvaZa.CalEdit.CalReminderItem>();
                c.ApptID = Cal.Appts.Add(c);
            }
        }

        /// <summary>The appointment becomes the series' first; the other dates get appointments of their own.</summary>
        public static object Add(AddRequest r, Sess s)
        {
            var a = Cal.Appts.Get(r.ApptID);
            if (a == null) return new AddResult { ApptID = r.ApptID, NotFound = true };
            var rep = new RepeatRec { ApptID = a.ApptID, Pattern = r.Pattern };
            a.RepeatID = rep.RepeatID = Cal.Repeats.Add(rep);
            Spread(rep);
            return new AddResult { ApptID = a.ApptID, IsSaved = true, RepeatID = rep.RepeatID, NewSeriesApptID = a.ApptID, NewSeriesApptEditDate = Cal.Now, NewSeriesApptEditUtcDate = DateTime.UtcNow };
        }

        public static object GetPattern(GetPatternRequest r, Sess s)
        {
            var rep = Cal.Repeats.Get(r.RepeatID);
            return new GetPatternResult { RepeatID = r.RepeatID, Pattern = rep?.Pattern, NotFound = rep == null, IsDeleted = rep == null || Of(rep).All(a => a.IsDeleted) };
        }

        public static object EditStopDate(EditStopDateRequest r, Sess s)
        {
            var rep = Cal.Repeats.Get(r.RepeatID);
            if (rep == null) return new EditStopDateResult { RepeatID = r.RepeatID, NotFound = true };
            var p = rep.Pattern;
            p.OccurCount = r.NoStopDate ? 0 : r.NewOccurCount;
            p.StopDate = r.NoStopDate ? default : r.NewStopDate;
            Spread(rep);
            return new EditStopDateResult { RepeatID = rep.RepeatID, IsSaved = true, StartDate = p.StartDate, NewStopDate = r.NoStopDate ? default : Cal.Dates(p, out _).LastOrDefault() };
        }

        public static object Delete(DeleteRequest r, Sess s)
        {
            var rep = Cal.Repeats.Get(r.RepeatID);
            foreach (var a in rep == null ? new ApptRec[0] : Of(rep)) a.IsDeleted = true;
            return new DeleteResult { RepeatID = r.RepeatID, IsSaved = rep != null, NotFound = rep == null };
        }

        /// <summary>Ends the series and leaves its first appointment as a single one.</summary>
        public static object Undo(UndoRequest r, Sess s)
        {
            var rep = Cal.Repeats.Get(r.RepeatID);
            if (rep == null) return new UndoResult { RepeatID = r.RepeatID, NotFound = true };
            Cal.Repeats.Remove(rep.RepeatID);
            foreach (var a in Of(rep)) if (a.ApptID == rep.ApptID) { a.RepeatID = null; a.IsRepeatException = false; } else Cal.Appts.Remove(a.ApptID);
            return new UndoResult { RepeatID = rep.RepeatID, IsSaved = true, RestoredFirstApptID = rep.ApptID };
        }
    }
}

namespace ApiServer.Api
{
    using DorvaZa.PrintDef;

    public static class PrintDef
    {
        static readonly Table<PrintDefItem> Defs = new Table<PrintDefItem>();

        public static object GetList(GetListRequest r, Sess s) => new GetListResult
        {
            OwnerUid = r.OwnerUid, PrintType = r.PrintType, IncludeUnowned = r.IncludeUnowned, IncludeDeleted = r.IncludeDeleted,
            PrintDefs = Db.Copy(Defs.Values.Where(d => d.PrintType == r.PrintType && (r.IncludeDeleted || !d.IsDeleted)
                && (Db.Same(d.OwnerUid, r.OwnerUid ?? s.Uid) || r.IncludeUnowned && string.IsNullOrEmpty(d.OwnerUid))).OrderBy(d => d.CategoryName).ThenBy(d => d.FormatName).ToList())
        };

        public static object Add(AddRequest r, Sess s)
        {
            var d = r.PrintDef;
            d.OwnerUid = d.OwnerUid ?? s.Uid;
            d.PrintID = Defs.Add(d);
            return new AddResult { PrintID = d.PrintID, OwnerUid = d.OwnerUid, IsSaved = true };
        }

        public static object Update(UpdateRequest r, Sess s)
        {
            var old = Defs.Get(r.PrintDef?.PrintID);
            if (old != null) { r.PrintDef.OwnerUid = old.OwnerUid; Defs[old.PrintID] = r.PrintDef; }
            return new UpdateResult { PrintID = r.PrintDef?.PrintID, IsSaved = old != null, NotFound = old == null };
        }

        public static object Delete(DeleteRequest r, Sess s)
        {
            var d = Defs.Get(r.PrintID);
            if (d != null) d.IsDeleted = true;
            return new DeleteResult { PrintID = r.PrintID, IsDeleted = d != null, NotFound = d == null };
        }
    }
}

namespace ApiServer.Api
{
    using DorvaZa.Log;

    public static class Log
    {
        public static readonly List<AddRequest> Items = new List<AddRequest>();

        public static object Add(AddRequest r, Sess s)
        {
            r.UserID = r.UserID ?? s.Uid; r.aid = r.sid = r.tzid = null;
            Items.Add(r);
            return new AddResult { IsSaved = true };
        }
    }
}
