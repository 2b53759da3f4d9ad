/*
 * Request to move or copy an appointment to NewStartDate, with separate flags for copying and for
 * using the new time.
 */
using System;

namespace DorvaZa.CalItemAppt
{
    public class MoveRequest : ApiRequest
    {
        public string ApptID { get; set; }
        public bool IsCopy { get; set; }
        public DateTime NewStartDate { get; set; }
        public bool UseNewTime { get; set; }
    }
}
