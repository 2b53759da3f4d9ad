/*
 * Groups several process types in one file: requests derive from ProcessRequestBase, which adds a
 * DoDebug flag to ApiRequest, and results derive from ProcessResultBase, which adds an integer
 * ResponseAction to PermissionDeniedBase. New requests carry an MsoContactItem, and delete
 * requests carry an ItemID.
 */
namespace DorvaZa.MsoContact
{
    public class ProcessDeleteResult : ProcessResultBase
    {
        public ProcessDeleteResult() { }
    }

    public class ProcessResultBase : PermissionDeniedBase
	{
        public int ResponseAction { get; set; }
    }

    public class ProcessRequestBase : ApiRequest
    {
        public bool DoDebug { get; set; }
    }

    public class ProcessDeleteRequest : ProcessRequestBase
    {
        public string ItemID { get; set; }
    }

    public class ProcessNewRequest : ProcessRequestBase
    {
        public MsoContactItem Contact { get; set; }
    }

    public class ProcessNewResult : ProcessResultBase
    {
        public ProcessNewResult() { }
    }
}
