/*
 * Reply to an import format save, echoing the import ID with a saved flag.
 */
namespace DorvaZa.ImportFormat
{
    public class UpdateResult : PermissionDeniedBase
    {
        public string ImportID { get; set; } = string.Empty;
        public bool IsSaved { get; set; }
    }
}
