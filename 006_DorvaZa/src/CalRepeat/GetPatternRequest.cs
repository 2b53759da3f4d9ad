/*
 * Request naming the repeat series whose pattern should be returned.
 */
namespace DorvaZa.CalRepeat
{
    public class GetPatternRequest : ApiRequest
    {
        public string RepeatID { get; set; }
    }
}
