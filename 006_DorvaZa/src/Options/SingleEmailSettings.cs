/*
 * Holds two confirmation flags and an expiry day count for sent emails.
 */
namespace DorvaZa.Options
{
	public partial class SingleEmailSettings
	{
		public bool ConfirmSendSingleEmail { get; set; }
		public bool PromptSingleEmailSent { get; set; }
		public int ExpireSentEmailDays { get; set; }
	}
}
