/*
 * Request changing how a repeat series ends: NoStopDate, a new occurrence count, or a new stop
 * date.
 */
using System;

namespace DorvaZa.CalRepeat
{
    public class EditStopDateRequest : ApiRequest
    {
        public string RepeatID { get; set; }

        public bool NoStopDate { get; set; }

        //set one or the other
        public int NewOccurCount { get; set; }
        public DateTime NewStopDate { get; set; }
    }
}
