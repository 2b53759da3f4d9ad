/*
 * One appointment entry in a month view: its ID, start and end dates, all-day flag and subject.
 */
using System;

namespace DorvaZa.CalView
{
    public class MonthAppt
    {
        public string ApptID { get; set; }
        public DateTime StartDate { get; set; }
        public DateTime EndDate { get; set; }
        public bool IsAllDay { get; set; }
        public string Subject { get; set; }
    }
}
