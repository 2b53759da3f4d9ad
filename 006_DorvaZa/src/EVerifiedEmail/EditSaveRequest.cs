/*
 * Sends an edited name, address and assigned user back for saving. It carries the same new-item
 * flag and ID that the edit get reply gave.
 */
namespace DorvaZa.EVerifiedEmail
{
    public class EditSaveRequest : ApiRequest
    {
        public bool IsNewVerifiedEmail { get; set; }
        public string VerifiedEmailID { get; set; } = string.Empty;
        public string EmailName { get; set; } = string.Empty;
        public string EmailAddress { get; set; } = string.Empty;
        public string AssignedToUid { get; set; } = string.Empty;
    }
}
