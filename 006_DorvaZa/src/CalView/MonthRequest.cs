namespace DorvaZa.CalView
{
    /// <summary>
    /// One month of calendar data for one assigned user.
    /// </summary>
    public class MonthRequest : ApiRequest
    {
        public string AssignedToUid { get; set; }
        public int Year { get; set; }
        public int Month { get; set; }
        /// <summary>
        /// Each Get flag turns on one list in MonthResult; unset lists may be null.
        /// </summary>
        public bool GetDayColors { get; set; }
        public bool GetAppts { get; set; }
        public bool GetTasks { get; set; }
        //returns active and deleted items
        public bool GetItemIsDeleted { get; set; }
        //FilterByCalCatIDs - if empty then do NOT filter by cat - if not empty it is a comma delimited string of active
        //cat ids - return items that are in ANY of these cats
        public string FilterByCalCatIDs { get; set; }
    }
}
