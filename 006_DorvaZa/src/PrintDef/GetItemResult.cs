/*
 * Returns the requested PrintID together with its PrintDefItem.
 */
namespace DorvaZa.PrintDef
{
    public partial class GetItemResult: PermissionDeniedBase
    {
        public string PrintID { get; set; }
        public PrintDefItem PrintDef { get; set; }
        public GetItemResult()
        {
        }
    }
}
