/*
 * Asks for the header values that match the given Options, which start null.
 */
namespace DorvaZa.ContactExport
{
	public class GetHeaderRequest : ApiRequest
	{
		public ContactExportOptions Options { get; set; } = null!;
	} // GetHeaderRequest
}
