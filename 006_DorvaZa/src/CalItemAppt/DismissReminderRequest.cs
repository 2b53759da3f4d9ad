/*
 * Request naming the single appointment reminder to dismiss by its ID.
 */
namespace DorvaZa.CalItemAppt
{
    public class DismissReminderRequest : ApiRequest
    {
        public string ReminderID { get; set; }
    }
}
