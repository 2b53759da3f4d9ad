/*
 * Carries one verified email ID, empty by default, for a verified email check call.
 */
namespace DorvaZa.ESendCampaign
{
    public class VerifiedEmailCheckRequest : ApiRequest
    {
        public string VerifiedEmailID { get; set; } = string.Empty;
    }
}
