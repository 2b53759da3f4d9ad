/*
 * Returns the PrintID with an IsDeleted flag.
 */
namespace DorvaZa.PrintDef
{
    public partial class DeleteResult : PermissionDeniedBase
    {
        public string PrintID { get; set; }
        public bool IsDeleted { get; set; }
    }
}
