/*
 * Reply holding a warning text, do and reset flags for contacts, appointments and tasks, a debug
 * flag, the DifferentComputerID and DifferentMSOProfileName flags, a calendar uid, three folder
 * names and two range values. All are plain properties, so unset ones read false, null or zero.
 */
using System;

namespace DorvaZa.MsoSync
{
    public class PostLoginValidationResult : PermissionDeniedBase
    {

        public String Warning { get; set; }
        public bool DoContact { get; set; }
        public bool DoAppt { get; set; }
        public bool DoTask { get; set; }
        public bool ResetContact { get; set; }
        public bool ResetAppt { get; set; }
        public bool ResetTask { get; set; }
        public bool DoDebug { get; set; }
        public bool DifferentComputerID { get; set; }
        public bool DifferentMSOProfileName { get; set; }
        public string CalendarUid { get; set; }
        public String CalendarNameInMSO { get; set; }
        public String ContactNameInMSO { get; set; }
        public String TaskNameInMSO { get; set; }
        public Int32 ApptRangeBack { get; set; }
        public Int32 ApptRangeForward { get; set; }
    }
}
