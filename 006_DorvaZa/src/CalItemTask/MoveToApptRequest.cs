/*
 * Request turning a task into an appointment at NewStartDate, with flags for an all-day result and
 * for keeping a copy.
 */
using System;

namespace DorvaZa.CalItemTask
{
    public class MoveToApptRequest : ApiRequest
    {
        public string TaskID { get; set; }
        public bool DoCopy { get; set; }
        public bool IsAllDay { get; set; }
        public DateTime NewStartDate { get; set; }
    }
}
