/*
 * Holds email marketing options: all-users view switches, an auto-inactive campaign flag with its
 * day count, and a contact name format code.
 */
namespace DorvaZa.Options
{
	public partial class EmailMarketingSettings
	{
		public bool AllUsersViewDoc { get; set; }
		public bool AllUsersViewWebsite { get; set; }
		public bool AllUsersViewVerifiedEmail { get; set; }
		public bool AllUsersViewCampaign { get; set; }
		public bool AllUsersViewCampaignGroup { get; set; }
		public bool IsAutoInactiveCampaign { get; set; }
		public int AutoInactiveCampaignInDays { get; set; }
		public int ContactNameFormat { get; set; }
        /// <summary>
        /// The minimum and maximum sit beside AutoInactiveCampaignInDays, but nothing in this class
        /// keeps that value between them.
        /// </summary>
        public int AutoInactiveCampaignInDaysMinimum { get; set; }
        public int AutoInactiveCampaignInDaysMaximum { get; set; }
	}
}
