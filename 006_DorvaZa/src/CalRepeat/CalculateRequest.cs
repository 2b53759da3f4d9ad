/*
 * Request carrying only a repeat pattern whose dates are to be calculated.
 */
namespace DorvaZa.CalRepeat
{
    public class CalculateRequest : ApiRequest
    {
        public RepeatPattern Pattern { get; set; }
    }
}
