using System;
using System.Collections.Generic;

namespace DorvaZa.CalView
{
    /// <summary>
    /// Multi day view result; Days holds one entry per day.
    /// </summary>
    public class DaysResult
    {
        public string AssignedToUid { get; set; }
        //AssignedToName may be empty on test sites
        public string AssignedToName { get; set; }
        //some apps my need this later
        public bool IsAssignedToMe { get; set; }
        /// <summary>
        /// MyUid is the caller, compared with AssignedToUid.
        /// </summary>
        public string MyUid { get; set; }
        /// <summary>
        /// ViewDate and TotalDays give the span covered.
        /// </summary>
        public DateTime ViewDate { get; set; }
        public int TotalDays { get; set; }
        public DateTime TodayDate { get; set; } //always set, as requires by the calendar app - used by clients for scroll to past
        //may be null if not Get Appts / Tasks
        public List<DayResult> Days { get; set; }
    }
}
