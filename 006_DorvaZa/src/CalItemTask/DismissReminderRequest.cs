/*
 * Request naming the single task reminder to dismiss by its ID.
 */
namespace DorvaZa.CalItemTask
{
    public class DismissReminderRequest : ApiRequest
    {
        public string ReminderID { get; set; }
    }
}
