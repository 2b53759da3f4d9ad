/*
 * Request naming an appointment reminder and the new alarm date to snooze it to.
 */
using System;

namespace DorvaZa.CalItemAppt
{
    public class SnoozeReminderRequest : ApiRequest
    {
        public string ReminderID { get; set; }
        public DateTime NewAlarmDate { get; set; }
    }
}
