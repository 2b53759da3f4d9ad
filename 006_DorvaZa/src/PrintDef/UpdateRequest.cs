/*
 * Sends one changed PrintDefItem to be updated.
 */
namespace DorvaZa.PrintDef
{
    public partial class UpdateRequest : ApiRequest
    {
        public PrintDefItem PrintDef { get; set; }
    }
}
