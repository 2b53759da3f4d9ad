namespace DorvaZa.ListLinks
{
    /// <summary>
    /// Echo of the list the contacts were removed from.
    /// </summary>
    public class DeleteResult : PermissionDeniedBase
    {
        // The ListLinks item deleted (as requested).
        public string ListID { get; set; }
    }
}
