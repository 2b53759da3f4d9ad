using System;
using System.Collections.Generic;

namespace DorvaZa.CalView
{
    /// <summary>
    /// Appointment and task reminders come back in separate lists.
    /// </summary>
    public class ReminderListResult : PermissionDeniedBase
    {        
        public string OwnerUid { get; set; } //not used - list is ALWAYS returned for the active user
        /// <summary>
        /// Inclusive dates echo the requested range.
        /// </summary>
        public DateTime InclusiveStartDate { get; set; }
        public DateTime InclusiveEndDate { get; set; }
        public List<ReminderItemAppt> ApptReminders { get; set; }
        public List<ReminderItemTask> TaskReminders { get; set; }
    }
}
