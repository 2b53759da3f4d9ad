/*
 * Request naming the repeat series to delete by its RepeatID.
 */
namespace DorvaZa.CalRepeat
{
    public class DeleteRequest : ApiRequest
    {
        public string RepeatID { get; set; }
    }
}
