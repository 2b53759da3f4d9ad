/*
 * Carries only the name for a new panel, on top of ApiRequest.
 */
namespace DorvaZa.FieldPanel
{
	public class AddRequest : ApiRequest
	{		
		public string Name { get; set; }

		public AddRequest()
		{
		}
	}
}
