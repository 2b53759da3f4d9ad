/*
 * Result echoing the task and entry IDs, whether the link saved, and an already-done flag.
 */
namespace DorvaZa.CalItemTask
{
    public class ContactLinkResult : PermissionDeniedBase
    {
        public string TaskID { get; set; }
        public string EntryID { get; set; }
        public bool IsSaved { get; set; }
        public bool IsAlreadyDone { get; set; }
    }
}
