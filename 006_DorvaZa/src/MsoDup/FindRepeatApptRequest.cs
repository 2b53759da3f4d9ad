/*
 * Carries the same values as FindApptRequest, plus the start date of the recurrence pattern for a
 * repeating appointment.
 */
using System;

namespace DorvaZa.MsoDup
{
    public class FindRepeatApptRequest : ApiRequest
    {
        public String CalendarUid { get; set; }
        public DateTime StartDateSerial { get; set; }
        public DateTime RecurrencePatternStartDateSerial { get; set; }
        public String Subject { get; set; }
        public String Body { get; set; }
    }
}
