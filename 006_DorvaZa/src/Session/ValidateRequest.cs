namespace DorvaZa.Session
{
	/// <summary>
	/// Validates the Session (and other things that are included in ApiRequest
	/// </summary>
	public partial class ValidateRequest : ApiRequest
	{
		/// <summary>
		/// This request adds no fields; everything it checks comes from the ApiRequest base.
		/// </summary>
		public ValidateRequest()
		{
		}
	}


}
