namespace DorvaZa.EScore
{
    /// <summary>
    /// Requests scores for a single campaign or a campaign group.
    /// </summary>
    public class GetCampaignRequest : ApiRequest
    {
        public string CampaignID { get; set; } = string.Empty;
        public bool IsCampaignGroup { get; set; }

        /// <summary>
        /// Send only 0 for now; value 1 is marked as not implemented.
        /// </summary>
        public int ScoreType { get; set; } // 0 = Totals, 1 = Last 24 hours (in not implemented)
    }
}
