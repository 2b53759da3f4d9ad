/*
 * Returns one bool for each feature, named by whether that feature is disabled. Email marketing
 * and Outlook sync each get two flags, one for the account and one for the user. Every other
 * feature has a single flag.
 */
using System;
namespace DorvaZa.Options
{
	public partial class FeatureStatusResult: PermissionDeniedBase
	{
		/// <summary>
		/// Flag to identify if Email Marketing is disabled for the entire Account.
		/// </summary>
		public Boolean IsDisableEmailMarketingAccount { get; set; }
		/// <summary>
		/// The account flag and the user flag are stored separately, and this class does not merge
		/// them into a single value.
		/// </summary>
		public Boolean IsDisableEmailMarketingUser { get; set; }
		public Boolean IsDisableOutlookSyncAccount { get; set; }
		public Boolean IsDisableOutlookSyncUser { get; set; }
		/// <summary>
		/// From here each feature has one flag, written either as Is...Disabled or as IsDisable...,
		/// so search for both forms.
		/// </summary>
		public Boolean IsRepeatEventDisabled { get; set; }
		public Boolean IsReminderDisabled { get; set; }
		public Boolean IsCalContactDisabled { get; set; }
		public Boolean IsCalCatDisabled { get; set; }
		public Boolean IsDisableStartPhoneBook { get; set; }
		public Boolean IsDisableDataSheet { get; set; }
		public Boolean IsDisableZipcodeLookup { get; set; }
		public Boolean IsDisableDocLink { get; set; }
		public Boolean IsDisableContactLink { get; set; }
		public Boolean IsDisableReferralLink { get; set; }
		public Boolean IsDisableContactLog { get; set; }
		public Boolean IsDisableKeyFolders { get; set; }
		public Boolean IsDisableMailingLists { get; set; }
		public Boolean IsDisableIntels { get; set; }
		public Boolean IsDisableStartIXRERIA { get; set; }
		public Boolean IsDisableStartCalendar { get; set; }
		public Boolean IsDisableReferralField { get; set; }
		public Boolean IsDisableNotesSpellCheck { get; set; }
		public Boolean IsDisableAccMenuWord { get; set; }
		public Boolean IsDisableAccMenuWP { get; set; }
		public FeatureStatusResult()
		{
		}
	}
}
