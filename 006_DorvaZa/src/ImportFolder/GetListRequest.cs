/*
 * Asks for import folders of one import type, given as a number.
 */
namespace DorvaZa.ImportFolder
{
    public class GetListRequest : ApiRequest
    {
		public int ImportType { get; set; } // 0 = Contacts
    }
}
