/*
 * Names one user by UserID to fetch rights for.
 */
namespace DorvaZa.Rights
{
	public class GetUserRequest : ApiRequest
	{
		public string UserID { get; set; }
		public GetUserRequest()
		{
		}
	}
}
