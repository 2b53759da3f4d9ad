/*
 * Result of adding a repeat: echoes the appointment ID and reports the saved flag, the new repeat
 * ID, and the new series appointment with its local and UTC edit dates.
 */
using System;

namespace DorvaZa.CalRepeat
{
    public class AddResult : PermissionDeniedBase
    {
        public string ApptID { get; set; }
        public bool IsSaved { get; set; }
        public string RepeatID { get; set; }
        public string NewSeriesApptID { get; set; }
        public DateTime NewSeriesApptEditDate { get; set; }
        public DateTime NewSeriesApptEditUtcDate { get; set; }
    }
}
