using System;
using System.Collections.Generic;

namespace DorvaZa.CalView
{
    /// <summary>
    /// Month view result; lists follow the Get flags in the request.
    /// </summary>
    public class MonthResult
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
        /// StartDate and TotalDays give the span actually covered.
        /// </summary>
        public DateTime StartDate { get; set; }
        public int TotalDays { get; set; }
        //may be null is not GetDayColors
        public List<MonthDayColor> DayColors { get; set; }
        //may be null is not GetAppts
        public List<MonthAppt> Appts { get; set; }
        //may be null is not GetTasks
        public List<MonthTask> Tasks { get; set; }
    }
}
