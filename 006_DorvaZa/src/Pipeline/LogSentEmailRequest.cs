/*
 * Asks to log a sent email by its ID, with an option to limit it to the current user.
 */
namespace DorvaZa.Pipeline
{
    public class LogSentEmailRequest : ApiRequest
    {
        public string SentEmailID { get; set; }
        public bool CurrentUserOnly { get; set; }
    }
}
