using System;
using System.Collections.Generic;

namespace DorvaZa.CalDayColor
{
    /// <summary>
    /// Request for the day-color definitions owned by OwnerUid.
    /// </summary>
    public class DayColorListRequest : ApiRequest
    {
        public string OwnerUid { get; set; }
    }

    public class UpdateRequest : ApiRequest
    {
        public DayColorItem DayColor { get; set; }
    }

    public class AddRequest : ApiRequest
    {
        public DayColorItem DayColor { get; set; }
    }

    public class DayColorListResult : PermissionDeniedBase
    {
        public string OwnerUid { get; set; }
        public List<DayColorItem> DayColors { get; set; } 
    }

    public class UpdateResult : PermissionDeniedBase
    {
        public string ColorID { get; set; }
        public bool IsSaved { get; set; }
    }

    public class AddResult : PermissionDeniedBase
    {
        public string ColorID { get; set; }
        public string OwnerUid { get; set; }
        public bool IsSaved { get; set; } 
    }

    /// <summary>
    /// Editable color definition. ColorBack and ColorFore are colors packed into an int.
    /// </summary>
    public class DayColorItem
    { 
        public string ColorID { get; set; }
        public string OwnerUid { get; set; }
        public bool IsInactive { get; set; }
        public string ColorName { get; set; }
        public int ColorBack { get; set; }
        public int ColorFore { get; set; }
        //it is less cumbersome to return both dates for management of them in this item
        //rather than call a separate SecurityUtility date method after fetching the list of items
        public DateTime EditDate { get; set; }
        public DateTime EditUtcDate { get; set; } 
    }
}
