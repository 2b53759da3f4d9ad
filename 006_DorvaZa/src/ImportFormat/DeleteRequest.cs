/*
 * Names the import format to delete by its ImportID.
 */
namespace DorvaZa.ImportFormat
{
	public class DeleteRequest : ApiRequest
	{
		public string ImportID { get; set; }

		public DeleteRequest()
		{
		}
	}
}
