/*
 * Request naming the category whose properties should be returned.
 */
namespace DorvaZa.Cat
{
    public class PropertiesRequest : ApiRequest
    {
        public string CatID { get; set; }
    }
}
