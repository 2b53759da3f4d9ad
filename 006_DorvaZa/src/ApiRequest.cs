/*
 * Base of every request type, carrying the format field and the account, session and timezone IDs.
 */
namespace DorvaZa
{
    public abstract class ApiRequest
    {
        public string jsonformat { get; set; }

        // AccountID
        public string aid { get; set; }

        // SessionID
        public string sid { get; set; }

        // TimezoneID "AM - America/New_York"
        public string tzid { get; set; }
    }
}
