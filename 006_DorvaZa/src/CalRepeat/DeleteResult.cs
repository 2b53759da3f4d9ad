/*
 * Result echoing the repeat ID and whether the delete saved.
 */
namespace DorvaZa.CalRepeat
{
    public class DeleteResult : PermissionDeniedBase
    {
        public string RepeatID { get; set; }
        public bool IsSaved { get; set; }
    }
}
