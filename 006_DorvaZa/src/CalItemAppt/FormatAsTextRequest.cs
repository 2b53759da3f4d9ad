/*
 * Request naming the appointment whose formatted text is wanted.
 */
namespace DorvaZa.CalItemAppt
{
    public class FormatAsTextRequest : ApiRequest
    {
        public string ApptID { get; set; }
    }
}
