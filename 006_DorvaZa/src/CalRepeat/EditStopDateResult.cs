/*
 * Result echoing the repeat ID and saved flag, along with the series start date and new stop date.
 */
using System;

namespace DorvaZa.CalRepeat
{
    public class EditStopDateResult : PermissionDeniedBase
    {
        public string RepeatID { get; set; }
        public bool IsSaved { get; set; }
        public DateTime StartDate { get; set; }
        public DateTime NewStopDate { get; set; }
    }
}
