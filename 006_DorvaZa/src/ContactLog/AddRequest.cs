/*
 * Adds a log line with an integer LogType, which is 0 by default.
 */
namespace DorvaZa.ContactLog
{
	public class AddRequest : ApiRequest
	{
		public string EntryID { get; set; } = "";
		public int LogType { get; set; } = 0;
		public string Description { get; set; } = "";
	} // AddRequest
}
