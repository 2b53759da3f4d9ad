/*
 * Request carrying the PrefSettings object to store.
 */
namespace DorvaZa.MsoSettings
{
    public class SavePrefRequest : ApiRequest
    {
        public PrefSettings Settings { get; set; }
    }
}
