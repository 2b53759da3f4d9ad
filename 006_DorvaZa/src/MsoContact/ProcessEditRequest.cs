/*
 * Request carrying a whole MsoContactItem in Contact, null until assigned.
 */
namespace DorvaZa.MsoContact
{
    public class ProcessEditRequest : ProcessRequestBase
    {
        public MsoContactItem Contact { get; set; }
    }
}
