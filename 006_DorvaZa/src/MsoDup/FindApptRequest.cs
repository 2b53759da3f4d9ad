/*
 * Carries a calendar id, a start date, a subject and a body for an appointment duplicate search.
 */
using System;

namespace DorvaZa.MsoDup
{
    public class FindApptRequest : ApiRequest
    {
        public String CalendarUid { get; set; }
        public DateTime StartDateSerial { get; set; }
        public String Subject { get; set; }
        public String Body { get; set; }
    }
}
