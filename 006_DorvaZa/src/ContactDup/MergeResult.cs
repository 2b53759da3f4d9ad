namespace DorvaZa.ContactDup
{
    /// <summary>
    /// Merge result; check PermissionDenied and TestFailed before using the names.
    /// </summary>
    public class MergeResult
    {
        // This session does not have permission to perform the action.
        public bool PermissionDenied { get; set; }

        // General
        public string KeepEntryID { get; set; }
        /// <summary>
        /// Echoes of the requested contact pair.
        /// </summary>
        public string DeleteEntryID { get; set; }
        public bool TestFailed { get; set; }   // Note: If a Prospect Broadcast, "Form 945" or "Campaign" is sent to the deleted contact they cannot be merged
        public string TestFailedReason { get; set; } // For normal merge, it is empty string, for fast merge explains the remaining reasons

        // BreezeMerge final results data
        public string KeepName { get; set; }
        /// <summary>
        /// Names are captured for the final report, since the deleted contact no longer exists
        /// afterward.
        /// </summary>
        public string DeleteName { get; set; }
    }
}
