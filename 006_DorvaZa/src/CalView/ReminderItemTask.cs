using System;

namespace DorvaZa.CalView
{
    /// <summary>
    /// One task reminder with its task's status and due date.
    /// </summary>
    public class ReminderItemTask
    {
        public string ReminderID { get; set; }
        public DateTime AlarmDate { get; set; }
        public string TaskID { get; set; }

        /// <summary>
        /// Check IsDeleted before using Subject or dates.
        /// </summary>
        public bool IsDeleted { get; set; }

        //will be empty if item was deleted
        public string Subject { get; set; }
        public DateTime StartDate { get; set; }
        /// <summary>
        /// CompleteDate is meaningful only when IsStatusComplete is set.
        /// </summary>
        public bool IsStatusComplete { get; set; }
        public DateTime CompleteDate { get; set; }
        public bool IsDueDateValid { get; set; }
        public DateTime DueDate { get; set; } //not defined if IsDueDateValid false
    }
}
