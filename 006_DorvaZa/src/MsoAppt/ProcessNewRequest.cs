/*
 * Request carrying a whole MsoApptItem in ApptItem, null until assigned.
 */
namespace DorvaZa.MsoAppt
{
    public class ProcessNewRequest : ProcessRequestBase
    {
        public MsoApptItem ApptItem { get; set; }
    }
}
