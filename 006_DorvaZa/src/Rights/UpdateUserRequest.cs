/*
 * Sends one UserRights object to be saved.
 */
namespace DorvaZa.Rights
{
	public class UpdateUserRequest : ApiRequest
	{
		public UserRights Rights { get; set; }
		public UpdateUserRequest()
		{
		}
	}

}
