using System;

namespace DorvaZa.ContactDup
{
    /// <summary>
    /// Finds duplicate contact pairs by the selected criteria.
    /// </summary>
    public class SearchRequest : ApiRequest
    {
        // Any/all must be true (like option check boxes)
        public bool SameEmail { get; set; }
        public bool SamePhone { get; set; }
        public bool SameAddress { get; set; }

        // False (default): Value1 match or Value2 match or Value3 match.
        // True:            Value1 match and Value2 match and Value3 match.
        public bool RequireAllSameValues { get; set; }

        // Only search when record was created after this date (local, no timezone)
        public bool UseCreateDate { get; set; }
        /// <summary>
        /// Read only when UseCreateDate is true; ApiDateHelper.NoTimezoneDateOnly gives this form.
        /// </summary>
        public DateTime SinceCreateDate { get; set; }
    }
}
