/*
 * ApiRequest payload with a Bootstrap4 flag, entry and user IDs, a TodayDate and a Show24HourClock
 * flag.
 */
using System;

namespace DorvaZa.DashboardHtml
{
    public class GetCalendarRequest : ApiRequest
    {
        public Boolean Bootstrap4 { get; set; }
        public string EntryID { get; set; }
        public string UserID { get; set; }
        /// <summary>
        /// As a DateTime struct, TodayDate is DateTime.MinValue rather than null when never
        /// assigned.
        /// </summary>
        public DateTime TodayDate { get; set; }
        public Boolean Show24HourClock { get; set; }
    }
}
