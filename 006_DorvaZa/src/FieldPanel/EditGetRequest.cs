/*
 * Names the panel to fetch for editing by its ID.
 */
namespace DorvaZa.FieldPanel
{
	public class EditGetRequest : ApiRequest
	{
		public string PanelID { get; set; }

		public EditGetRequest()
		{
		}
	}
}
