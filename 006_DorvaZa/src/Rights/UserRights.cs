/*
 * Extends PBRights with one user's id, a default contact owner and access value, a flag for
 * disabling marketing email, and two MSO sync switches.
 */
namespace DorvaZa.Rights
{
	public partial class UserRights : PBRights
	{
		public string UserID { get; set; }
		public string ContactOwnerUidDefault { get; set; }
		public int ContactAccessDefault { get; set; }
		public bool Marketing_SendEmailDisabled { get; set; }
		public bool MSO2ContactSync { get; set; }
		public bool MSO2CalendarSync { get; set; }
		public UserRights()
		{
		}
	}
}
