using System;
namespace DorvaZa.PBSearch
{
    /// <summary>
    /// One deleted contact: the ContactItem fields plus its owner and who deleted it when (UTC).
    /// </summary>
    public partial class DeletedContactItem : ContactItem
    {
        public string OwnerUid { get; set; }
        public string DeleteUid { get; set; }
        public DateTime DeleteUTCDate { get; set; }
    }
}
