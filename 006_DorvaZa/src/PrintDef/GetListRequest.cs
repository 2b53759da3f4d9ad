/*
 * Asks for print definitions by owner and type, with options to include unowned and deleted ones.
 */
namespace DorvaZa.PrintDef
{
    public partial class GetListRequest: ApiRequest
    {
        public string OwnerUid { get; set; }
        public int PrintType { get; set; }
        public bool IncludeUnowned { get; set; }
        public bool IncludeDeleted { get; set; }
    }
}
