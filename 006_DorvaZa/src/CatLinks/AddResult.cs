namespace DorvaZa.CatLinks
{
    /// <summary>
    /// Echo of the category.
    /// </summary>
    public class AddResult : PermissionDeniedBase
    {
        // The category added to.
        public string CatID { get; set; }
    }
}
