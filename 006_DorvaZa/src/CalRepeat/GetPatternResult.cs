/*
 * Result echoing the repeat ID, a deleted flag and the stored pattern.
 */
namespace DorvaZa.CalRepeat
{
    public class GetPatternResult : PermissionDeniedBase
    {
        public string RepeatID { get; set; }
        public bool IsDeleted { get; set; }
        public RepeatPattern Pattern { get; set; }
    }
}
