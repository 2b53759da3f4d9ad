/*
 * Request with no fields of its own beyond ApiRequest.
 */
namespace DorvaZa.Rights
{
	public class GetLevelsRequest : ApiRequest
	{
		public GetLevelsRequest()
		{
		}
	}

}
