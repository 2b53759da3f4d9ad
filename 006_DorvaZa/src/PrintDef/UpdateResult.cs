/*
 * Returns the PrintID with an IsSaved flag.
 */
namespace DorvaZa.PrintDef
{
    public partial class UpdateResult : PermissionDeniedBase
    {
        public string PrintID { get; set; }
        public bool IsSaved { get; set; }
    }
}
