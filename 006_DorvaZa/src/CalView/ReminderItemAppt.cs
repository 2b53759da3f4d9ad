using System;

namespace DorvaZa.CalView
{
    /// <summary>
    /// One appointment reminder; fields beyond IsDeleted describe the appointment.
    /// </summary>
    public class ReminderItemAppt
    {
        public string ReminderID { get; set; }
        public DateTime AlarmDate { get; set; }
        public string ApptID { get; set; }

        /// <summary>
        /// Check IsDeleted before using Subject or dates.
        /// </summary>
        public bool IsDeleted { get; set; }

        //will be empty if item was deleted
        public string Subject { get; set; }
        public bool IsAllDay { get; set; } //if set then item date is converted to UTC date but time is to the caller possible set to midngight
        public DateTime StartDate { get; set; } // set to utc date on server
    }
}
