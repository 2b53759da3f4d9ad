/*
 * Holds bool switches for add-in features, including Outlook sync, contact reference search, word
 * processor menus, background intel, referral field and spell check.
 */
namespace DorvaZa.Options
{
	public partial class AddinSettings
	{
		public bool OutlookSync { get; set; }
		public bool ContactRefSearch { get; set; }
		public bool AccMenuMSWord { get; set; }
		public bool AccMenuWordPerfect { get; set; }

		public bool BackgroundIntel { get; set; }
		public bool ReferralField { get; set; }
		public bool SpellCheck { get; set; }
		public AddinSettings()
		{
		}
	}
}
