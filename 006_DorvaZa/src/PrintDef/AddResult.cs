/*
 * Returns the new PrintID, its OwnerUid and an IsSaved flag.
 */
namespace DorvaZa.PrintDef
{
    public partial class AddResult : PermissionDeniedBase
    {
        public string PrintID { get; set; }
        public string OwnerUid { get; set; }
        public bool IsSaved { get; set; }
    }
}
