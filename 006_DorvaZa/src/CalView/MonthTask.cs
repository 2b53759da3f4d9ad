/*
 * One task entry in a month view: its ID, start and completion dates, completion status and
 * subject.
 */
using System;

namespace DorvaZa.CalView
{
    public class MonthTask
    {
        public string TaskID { get; set; }
        public DateTime StartDate { get; set; }
        public DateTime CompleteDate { get; set; }
        public bool IsStatusComplete { get; set; }
        public string Subject { get; set; }
    }
}
