/*
 * Request naming the task whose formatted text is wanted.
 */
namespace DorvaZa.CalItemTask
{
    public class FormatAsTextRequest : ApiRequest
    {
        public string TaskID { get; set; }
    }
}
