/*
 * Names the task item to delete by its ItemID.
 */
namespace DorvaZa.MsoClientTask
{
    public class DeleteItemRequest : ApiRequest
    {
        public string ItemID { get; set; }

        public DeleteItemRequest()
        {
        }
    }
}
