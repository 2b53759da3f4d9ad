/*
 * One log entry: a record id, a UTC log time, a start-of-sync flag and two description strings.
 */
using System;

namespace DorvaZa.MsoLog
{
    public class HistoryItem
    {
        public String RecordID { get; set; }
        public DateTime LogUTCDate { get; set; }
        public Boolean IsStartSyncItem { get; set; }
        public String Desc1 { get; set; }
        public String Desc2 { get; set; }
    }
}
