/*
 * Carries only a DaysBack count, on top of ApiRequest.
 */
namespace DorvaZa.Lists
{
	public class DeletedItemsRequest : ApiRequest
	{
		public int DaysBack { get; set; }

		public DeletedItemsRequest()
		{
		}
	}
}
