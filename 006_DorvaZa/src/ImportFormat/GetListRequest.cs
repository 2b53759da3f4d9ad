/*
 * Asks for the import formats of one numeric import type.
 */
namespace DorvaZa.ImportFormat
{
	public class GetListRequest : ApiRequest
	{
		public int ImportType { get; set; }

		public GetListRequest()
		{
		}
	}
}
