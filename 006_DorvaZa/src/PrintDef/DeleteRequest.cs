/*
 * Names one print definition by PrintID for deletion.
 */
namespace DorvaZa.PrintDef
{
    public partial class DeleteRequest : ApiRequest
    {
        public string PrintID { get; set; }
    }
}
