/*
 * Request naming the category to delete by its CatID.
 */
namespace DorvaZa.Cat
{
    public class DeleteRequest : ApiRequest
    {
        public string CatID { get; set; }
    }
}
