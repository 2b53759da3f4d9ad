namespace DorvaZa.CatLinks
{
    /// <summary>
    /// Echo of the category.
    /// </summary>
    public class DeleteResult : PermissionDeniedBase
    {
        // The category deleted contacts from.
        public string CatID { get; set; }
    }
}
