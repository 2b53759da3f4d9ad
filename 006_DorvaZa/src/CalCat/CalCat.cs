using DorvaZa.CalEdit; //CalCatItem 

namespace DorvaZa.CalCat
{
    /// <summary>
    /// Category endpoints reuse the edit item from CalEdit and add the owner to it.
    /// </summary>
    public class AddRequest : ApiRequest
    {
        public CalCatEditItem CalCat { get; set; }
    }
    public class AddResult : PermissionDeniedBase
    {
        public string CalCatID { get; set; }
        public string OwnerUid { get; set; }
        //there should not ever be a problem with duplicate cat names
        public bool IsSaved { get; set; } 
    }
    /// <summary>
    /// Adds OwnerUid to the category item so that the owner can be named when a category is added
    /// or updated.
    /// </summary>
    public class CalCatEditItem : CalCatItem
    {
        public string OwnerUid { get; set; }
    }
    public class GetItemRequest : ApiRequest
    {
        public string CalCatID { get; set; }
    }
    public class UpdateRequest : ApiRequest
    {
        public CalCatEditItem CalCat { get; set; }
    }
    public class GetItemResult : PermissionDeniedBase
    {
        public string CalCatID { get; set; }
        public CalCatEditItem CalCat { get; set; }
    }
    public class UpdateResult : PermissionDeniedBase
    {
        public string CalCatID { get; set; }
        //there should not ever be a problem with duplicate cat names
        public bool IsSaved { get; set; }  
    }
}
