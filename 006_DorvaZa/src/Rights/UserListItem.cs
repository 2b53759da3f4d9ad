/*
 * One row of the user list: id, name, inactive flag, an IsQUAVABEX flag and the user's level.
 */
namespace DorvaZa.Rights
{
	public partial class UserListItem
	{
		public string UserID { get; set; }
		public string UserName { get; set; }
		public bool IsInactive { get; set; }
		public bool IsQUAVABEX { get; set; }
		public int UserLevel { get; set; }

		public UserListItem()
		{
		}
	}
}
