/*
 * Returns the UserID together with that user's UserRights.
 */
namespace DorvaZa.Rights
{
	public class GetUserResult: PermissionDeniedBase
	{
		public string UserID { get; set; }
		public UserRights Rights { get; set; }
		public GetUserResult()
		{
		}
	}
}
