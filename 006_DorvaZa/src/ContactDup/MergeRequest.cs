namespace DorvaZa.ContactDup
{
    /// <summary>
    /// Merges DeleteEntryID into KeepEntryID; the two must be different contacts.
    /// </summary>
    public class MergeRequest : ApiRequest
    {
        /// <summary>
        /// This contact survives the merge.
        /// </summary>
        public string KeepEntryID { get; set; }
        public string DeleteEntryID { get; set; }

        // False (default): Normal merge, extra tables log data before/after this, needed for BreezeMerge History report.
        // True:            Fast merge, not updating extra tables own proxy logs and trigger procedures (TG_Logs_CR).
        public bool SkipLogMerge { get; set; }
    }
}
