/*
 * Request to move a task to NewStartDate, or copy it when IsCopy is set.
 */
using System;

namespace DorvaZa.CalItemTask
{
    public class MoveRequest : ApiRequest
    {
        public string TaskID { get; set; }
        public bool IsCopy { get; set; }
        public DateTime NewStartDate { get; set; }
    }
}
