/*
 * Logout response with a WasLoggedIn flag.
 */
namespace DorvaZa.Session
{
	public partial class LogoutResult : PermissionDeniedBase
	{
		public bool WasLoggedIn { get; set; }

		public LogoutResult()
		{
		}
	}
}
