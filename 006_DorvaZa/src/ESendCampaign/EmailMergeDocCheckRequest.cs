/*
 * Carries one email merge document ID, empty by default, for a document check call.
 */
namespace DorvaZa.ESendCampaign
{
    public class EmailMergeDocCheckRequest: ApiRequest
    {
        public string EmailMergeDocID { get; set; } = string.Empty;
    }
}
