/*
 * Normalizes DateTime values to Unspecified kind, keeping the date alone or the date with hour and
 * minute. Seconds and milliseconds are zeroed, so 14:35:59.9 becomes 14:35:00.
 */
using System;

namespace DorvaZa
{
    public static class ApiDateHelper
    {
        public static DateTime NoTimezoneDateOnly(DateTime d)
        {
            return new DateTime(d.Year, d.Month, d.Day, 0, 0, 0, DateTimeKind.Unspecified);
        }
        public static DateTime NoTimezoneDateTime(DateTime d)
        {
            return new DateTime(d.Year, d.Month, d.Day, d.Hour, d.Minute, 0, DateTimeKind.Unspecified);
        }
    }
}
