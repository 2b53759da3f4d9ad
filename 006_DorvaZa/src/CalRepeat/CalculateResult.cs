/*
 * Result listing the calculated repeat dates with the count limit, an overflow flag and the
 * pattern as returned in updated form.
 */
using System;
using System.Collections.Generic;

namespace DorvaZa.CalRepeat
{
    public class CalculateResult : PermissionDeniedBase
    {
        public int RepeatCountMax { get; set; }
        public bool RepeatOverflow { get; set; }
        public List<DateTime> RepeatDates { get; set; }
        public RepeatPattern PatternUpdated { get; set; }
    }
}
