/*
 * Carries Options and one EntryID; both start null rather than empty.
 */
namespace DorvaZa.ContactExport
{
	public class DoExportRequest : ApiRequest
	{
		public ContactExportOptions Options { get; set; } = null!;
		public string EntryID { get; set; } = null!;
	} // DoExportRequest
}
