namespace DorvaZa.ContactDup
{
    /// <summary>
    /// Runs the merge checks without merging.
    /// </summary>
    public class MergeTestRequest : ApiRequest
    {
        /// <summary>
        /// Same pair as a later MergeRequest would use.
        /// </summary>
        public string KeepEntryID { get; set; }
        public string DeleteEntryID { get; set; }

        // False (default): Returns test rules
        // True:            Returns only test rule descriptions, for code completion
        public bool GetRulesOnly { get; set; }
    }
}
