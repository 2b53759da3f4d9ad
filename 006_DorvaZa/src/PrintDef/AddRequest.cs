/*
 * Sends one PrintDefItem to be added.
 */
namespace DorvaZa.PrintDef
{
    public partial class AddRequest : ApiRequest
    {
        public PrintDefItem PrintDef { get; set; }
    }
}
