namespace DorvaZa.CatLinks
{
    /// <summary>
    /// Removes every contact from a category.
    /// </summary>
    public class ClearRequest : ApiRequest
    {
        // The category to delete (empty out).
        public string CatID { get; set; }
    }
}
