namespace DorvaZa.ItemList
{
    /// <summary>
    /// Carries only a permission flag; no other outcome is reported.
    /// </summary>
    public class InactiveFoldersSaveResult {
        // Failure case: No permission.
        public bool PermissionDenied { get; set; }
    }
}
