/*
 * Request turning an appointment into a task at NewStartDate, with DoCopy asking for a copy.
 */
using System;

namespace DorvaZa.CalItemAppt
{
    public class MoveToTaskRequest : ApiRequest
    {
        public string ApptID { get; set; }
        public bool DoCopy { get; set; }
        public DateTime NewStartDate { get; set; }
    }
}
