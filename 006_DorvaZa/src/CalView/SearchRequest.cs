using System;

namespace DorvaZa.CalView
{
    /// <summary>
    /// Searches TotalDays from SearchDate for one assigned user.
    /// </summary>
    public class SearchRequest : ApiRequest
    {
        public string AssignedToUid { get; set; }
        public DateTime SearchDate { get; set; }
        public int TotalDays { get; set; }
        public DateTime TodayDate { get; set; } //0 for server to use it's today, else users for tests
        /// <summary>
        /// FilterByContactLinks narrows results to items linked to the listed contacts.
        /// </summary>
        public string FilterByContactLinks { get; set; }
        /// <summary>
        /// FilterByCalCatIDs, when empty, applies no category filter.
        /// </summary>
        public string FilterByCalCatIDs { get; set; }
        /// <summary>
        /// Text match mode; None skips text filtering.
        /// </summary>
        public enum TextFilterBy_Enum {
            None,
            SubjectExact, CommentExact, SubjectOrCommentExact,
            SubjectStartsWith, CommentStartsWith, SubjectOrCommentStartsWith,
            SubjectContains, CommentContains, SubjectOrCommentContains }
        public TextFilterBy_Enum TextFilterBy { get; set; } //subject, comment, or both - required is TextFilterByString is not empty
        public string TextFilterByString { get; set; }
        
        /// <summary>
        /// SearchAppts and SearchTasks pick which item types are searched.
        /// </summary>
        public bool SearchAppts { get; set; }
        public bool SearchTasks { get; set; }
        //returns active and deleted items
        public bool GetItemIsDeleted { get; set; }
        /// <summary>
        /// The GetItem flags add detail to each returned item.
        /// </summary>
        public bool GetItemAssignedByMe { get; set; }
        public bool GetItemContactLinks { get; set; }
        public bool GetItemCatLinks { get; set; }
        public bool GetItemReminders { get; set; }
    }
}
