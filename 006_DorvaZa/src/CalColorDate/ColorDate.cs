/*
 * Links colors to calendar dates. ColorDateLink is the bare pair of a date and a color id, used to
 * add or remove a link. ColorDateItem adds the name, the two colors and the inactive flag needed
 * to show it. The list result returns items and echoes every field of its query.
 */
using System;
using System.Collections.Generic;

namespace DorvaZa.CalColorDate
{
    public class ColorDateLink
    {
        public DateTime ColorDate { get; set; }
        public string ColorID { get; set; }
    }

    public class ColorDateItem
    {
        public DateTime ColorDate { get; set; }
        public string ColorID { get; set; }
        public string ColorName { get; set; }
        public int ColorBack { get; set; }
        public int ColorFore { get; set; }
        public bool IsInactive { get; set; }
    }

    public class UpdateLinksRequest : ApiRequest
    {
        /// <summary>
        /// Additions and deletions travel together in one request, and the result reports a single
        /// IsSaved for the whole batch.
        /// </summary>
        public List<ColorDateLink> AddColors { get; set; }
        public List<ColorDateLink> DeleteColors { get; set; }
    }

    public class ColorDateListRequest : ApiRequest
    {
        public string OwnerUid { get; set; }
        public DateTime StartDate { get; set; }
        public int TotalDays { get; set; }
        public bool IncludeInactive { get; set; }
    }

    public class UpdateLinksResult : PermissionDeniedBase
    {
        public bool IsSaved { get; set; }  
    }

    public class ColorDateListResult : PermissionDeniedBase
    {
        public string OwnerUid { get; set; }
        public DateTime StartDate { get; set; }
        public int TotalDays { get; set; }
        public bool IncludeInactive { get; set; }
        public List<ColorDateItem> ColorDates { get; set; }  
    }
}
