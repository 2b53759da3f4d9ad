namespace DorvaZa.ContactDup
{
    /// <summary>
    /// Per-rule outcomes; every Result field follows the 0, 1 and -1 scheme.
    /// </summary>
    public class MergeTestResult
    {
        // This session does not have permission to perform the action.
        public bool PermissionDenied { get; set; }

        // General
        public string KeepEntryID { get; set; }
        public string DeleteEntryID { get; set; }
        /// <summary>
        /// Shortcut that is true only when no rule has failed.
        /// </summary>
        public bool AllTestsPassed { get; set; }

        // Fast Merge test results (0=failed, 1=passed, -1=skipped)
        public int ResultKeepEntryIDIsNotDeleted { get; set; }
        /// <summary>
        /// Any 0 among these values means a fast merge of this pair would be refused.
        /// </summary>
        public int ResultDeleteEntryIDIsNotDeleted { get; set; }
        public int ResultAccessLevelMatch { get; set; }
        public int ResultCanAccessContacts { get; set; }
        public int ResultNamesMatch { get; set; }
        public int ResultEntryIDsNotLinked { get; set; }
        public int ResultNoProspectLogsForDeleteEntryID { get; set; }
        public int ResultNoSentEmailsForDeleteEntryID { get; set; }
        public int ResultNoUnsubscribesForDeleteEntryID { get; set; }

        // All test descriptions, for code display/completion for VB macro programming
        public string ResultKeepEntryIDIsNotDeletedRule { get; set; }
        /// <summary>
        /// Rule texts pair one to one with the Result properties above.
        /// </summary>
        public string ResultDeleteEntryIDIsNotDeletedRule { get; set; }
        public string ResultAccessLevelMatchRule { get; set; }
        public string ResultCanAccessContactsRule { get; set; }
        public string ResultNamesMatchRule { get; set; }
        public string ResultEntryIDsNotLinkedRule { get; set; }
        public string ResultNoProspectLogsForDeleteEntryIDRule { get; set; }
        public string ResultNoSentEmailsForDeleteEntryIDRule { get; set; }
        public string ResultNoUnsubscribesForDeleteEntryIDRule { get; set; }

        // Which rule failed (-1=all passed)
        public string FailedRules { get; set; }

    }
}
