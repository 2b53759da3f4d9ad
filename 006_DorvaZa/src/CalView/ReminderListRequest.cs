using System;

namespace DorvaZa.CalView
{
    /// <summary>
    /// Lists reminders between the two inclusive dates.
    /// </summary>
    public class ReminderListRequest : ApiRequest
    {
        /// <summary>
        /// OwnerUid is ignored; the list is for the active user.
        /// </summary>
        public string OwnerUid { get; set; }
        public bool DeleteOldReminders { get; set; } //pass true to have server call Database.DeleteAutoRemindersAsViewed to delete old reminders
        public DateTime InclusiveStartDate { get; set; } //through today
        public DateTime InclusiveEndDate { get; set; } //through tomorrow        
    }
}
