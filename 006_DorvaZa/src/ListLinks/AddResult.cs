namespace DorvaZa.ListLinks
{
    /// <summary>
    /// Echo of the list the contacts were added to.
    /// </summary>
    public class AddResult : PermissionDeniedBase
    {
        // The ListLinks item added to (as requested).
        public string ListID { get; set; }
    }
}
