namespace DorvaZa.ESendCampaign
{
    /// <summary>
    /// Should be called BEFORE we send an email to anybody
    /// </summary>
    public class SaveLogRequest : ApiRequest
    {
        public string CampaignID { get; set; } = string.Empty;
        public string Description { get; set; } = string.Empty;
        public string Details { get; set; } = string.Empty;

    }
}
