namespace DorvaZa.CalView
{
    /// <summary>
    /// Category list for the calling user.
    /// </summary>
    public class CatListRequest : ApiRequest
    {
        //owneruid is not currently used by the server - it returns all cats accessible by the user
        public string OwnerUid { get; set; }
        //setting ActiveOnly only returns cats active for this tenant for this server
        public bool ActiveOnly { get; set; }
    }
}
