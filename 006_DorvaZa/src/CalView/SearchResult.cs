using System;
using System.Collections.Generic;

namespace DorvaZa.CalView
{
    /// <summary>
    /// Search result; each hit pairs an item with its view date.
    /// </summary>
    public class SearchResult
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
        public DateTime StartDate { get; set; } //same as search
        public int TotalDays { get; set; } //same as search
        public DateTime TodayDate { get; set; } //always set, as requires by the calendar app
        //may be null is not GetAppts
        public List<SearchAppt> Appts { get; set; }
        //may be null if not GetTasks
        public List<SearchTask> Tasks { get; set; }
    }
}
