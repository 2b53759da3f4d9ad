namespace DorvaZa.EVerifiedEmail
{
    /// <summary>
    /// Requests a verified email for editing, or a blank one when creating.
    /// </summary>
    public class EditGetRequest : ApiRequest
    {
		public string VerifiedEmailID { get; set; } = string.Empty; // If empty, will be a new verified email
		public bool IsNewVerifiedEmail { get; set; }
    }
}
