/*
 * Request attaching a repeat pattern to the appointment named by ApptID.
 */
namespace DorvaZa.CalRepeat
{
    public class AddRequest : ApiRequest
    {
        public string ApptID { get; set; }
        public RepeatPattern Pattern { get; set; }
    }
}
