/*
 * Holds sync preferences: a reset flag for each kind of item, contact and calendar settings with
 * folder ids and names, and the appointment range values with their bounds.
 */
using System;

namespace DorvaZa.MsoSettings
{
    public class PrefSettings
    {
        public bool ResetContact { get; set; }
        public bool ResetCalendarAppt { get; set; }
        public bool ResetCalendarTask { get; set; }

        // Contact sync option
        public bool ContactEnabled { get; set; }
        public String ContactFolderID { get; set; }
        public String ContactFolderNameInMSO { get; set; }
        public Int32 ContactNotes { get; set; }

        // Calendar Appt
        public bool CalendarApptEnabled { get; set; }
        public bool CalendarTaskEnabled { get; set; }
        public String CalendarUid1 { get; set; }
        public String CalendarFolderNameInMSO { get; set; }
        public String TaskFolderNameInMSO { get; set; }
        public Int32 ApptRangeBack { get; set; }
        public Int32 ApptRangeForward { get; set; }
        /// <summary>
        /// The _Min, _Max and _Default values travel with ApptRangeBack and ApptRangeForward, but
        /// this class never clamps or fills the ranges from them, so a value above its _Max is kept
        /// as given.
        /// </summary>
        public Int32 ApptRangeBack_Min { get; set; }
        public Int32 ApptRangeBack_Max { get; set; }
        public Int32 ApptRangeBack_Default { get; set; }
        public Int32 ApptRangeForward_Min { get; set; }
        public Int32 ApptRangeForward_Max { get; set; }
        public Int32 ApptRangeForward_Default { get; set; }
    }
}
