/*
 * Request updating one task, where SetPriority pairs with Priority and SetIsDone pairs with IsDone
 * and DoneDate, marking which values are meant to be applied.
 */
using System;

namespace DorvaZa.CalItemTask
{
    public class UpdateRequest : ApiRequest
    {
        //task must be in calledby data
        public string TaskID { get; set; }
        public bool SetPriority { get; set; }
        public int Priority { get; set; }
        public bool SetIsDone { get; set; }
        public bool IsDone { get; set; }
        public DateTime DoneDate { get; set; }
    }
}
