/*
 * Carries a calendar id, a Today date, a subject and a body. DateCompletedSerial cannot be null,
 * so IsDateCompletedSet is the only sign that it holds a value.
 */
using System;

namespace DorvaZa.MsoDup
{
    public class FindTaskRequest : ApiRequest
    {
        public String CalendarUid { get; set; }
        public DateTime Today { get; set; }
        public Boolean IsDateCompletedSet { get; set; }
        public DateTime DateCompletedSerial { get; set; }
        public String Subject { get; set; }
        public String Body { get; set; }
    }
}
