/*
 * Request carrying a whole MsoApptItem in ApptItem, null until assigned.
 */
namespace DorvaZa.MsoAppt
{
    public class ProcessEditRequest : ProcessRequestBase
    {
        public MsoApptItem ApptItem { get; set; }
    }
}
