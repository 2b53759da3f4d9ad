/*
 * Asks for deleted folders, limited by a whole number of days back.
 */
namespace DorvaZa.Folder
{
    public class DeletedItemsRequest : ApiRequest
    {
        public int DaysBack { get; set; }
    }
}
