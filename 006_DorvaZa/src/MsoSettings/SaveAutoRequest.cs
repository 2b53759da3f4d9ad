/*
 * Request carrying the AutoSettings object to store.
 */
namespace DorvaZa.MsoSettings
{
    public class SaveAutoRequest : ApiRequest
    {
        public AutoSettings Settings { get; set; }
    }
}
