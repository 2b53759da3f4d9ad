/*
 * Asks for the user list, optionally only active users.
 */
namespace DorvaZa.Rights
{
	public partial class GetUserListRequest : ApiRequest
	{
		public bool GetActiveOnly { get; set; }
		public GetUserListRequest()
		{
		}
	}
}
