namespace DorvaZa.ListItems
{
    /// <summary>
    /// Save result; may differ from the sent selection after validation.
    /// </summary>
    public class SaveListResult : PermissionDeniedBase
    {
        // Echo result.
        public ListKey Key { get; set; }

        // Usually matches the sent list items, but not always - depends on data validation (like Zipcode lists).
        public bool IsSaved { get; set; }
    }
}
