using System;

namespace DorvaZa.CalView
{
    /// <summary>
    /// Calendar view of TotalDays days from ViewDate.
    /// </summary>
    public class DaysRequest : ApiRequest
    {
        public string AssignedToUid { get; set; }
        public DateTime ViewDate { get; set; }
        public int TotalDays { get; set; }
        public DateTime TodayDate { get; set; } //0 for server to use it's today, else users for tests
        /// <summary>
        /// Each Get flag turns on one kind of data in the result.
        /// </summary>
        public bool GetDayColors { get; set; }
        public bool GetAppts { get; set; }
        public bool GetTasks { get; set; }
        //returns active and deleted items
        public bool GetItemIsDeleted { get; set; }
        /// <summary>
        /// The GetItem flags add detail to each returned item.
        /// </summary>
        public bool GetItemAssignedByMe { get; set; }
        public bool GetItemContactLinks { get; set; }
        public bool GetItemCatLinks { get; set; }
        public bool GetItemReminders { get; set; }
        //schedule grid
        public bool InsertSchedule { get; set; }
        /// <summary>
        /// Start and end hours bound the schedule grid.
        /// </summary>
        public int ScheduleStartHour { get; set; }
        public int ScheduleEndHour { get; set; }
        /// <summary>
        /// IncludeScheduleEndHour also adds a slot at the end hour.
        /// </summary>
        public bool IncludeScheduleEndHour { get; set; }
        /// <summary>
        /// Grid step in minutes, for example 30 gives two rows per hour.
        /// </summary>
        public int ScheduleIntervalMinutes { get; set; }
        //FilterByCalCatIDs - if empty then do NOT filter by cat - if not empty it is a comma delimited string of active
        //cat ids - return items that are in ANY of these cats
        public string FilterByCalCatIDs { get; set; }
    }
}
