/*
 * One time zone choice, made of an ID to store and a name to show.
 */
namespace DorvaZa.EWebsite
{
    public class TimeZoneItem
    {
        public string TimeZoneID { get; set; } = string.Empty;
        public string DisplayName { get; set; } = string.Empty;
    }
}
