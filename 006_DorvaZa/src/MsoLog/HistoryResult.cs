/*
 * Reply carrying a list of HistoryItem entries, null until assigned.
 */
using System.Collections.Generic;

namespace DorvaZa.MsoLog
{
    public class HistoryResult : PermissionDeniedBase
    {
        public List<HistoryItem> Items { get; set; }
    }
}
