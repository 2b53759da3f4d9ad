/*
 * Returns the UserID with an IsSaved flag.
 */
namespace DorvaZa.Rights
{
	public partial class UpdateUserResult: PermissionDeniedBase
	{
		public string UserID { get; set; }
		public bool IsSaved { get; set; }
		public UpdateUserResult()
		{
		}
	}
}
