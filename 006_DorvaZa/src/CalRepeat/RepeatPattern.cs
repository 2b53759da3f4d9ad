/*
 * Describes a recurrence rule through start and stop dates, a frequency with an interval, an
 * occurrence count, seven weekday flags, and a relative week-and-day choice alongside the
 * IsRelative flag. StartDate and StopDate use private backing fields so that every assignment
 * passes through ApiDateHelper.NoTimezoneDateOnly, and the getters return the helper's result
 * rather than the raw value the caller set.
 */
using System;

namespace DorvaZa.CalRepeat
{
    public class RepeatPattern
    {
        private DateTime mStartDate;
        private DateTime mStopDate;

        public DateTime StartDate {
            get { return mStartDate; }
            set { mStartDate = ApiDateHelper.NoTimezoneDateOnly(value); }
        }
        public DateTime StopDate {
            get { return mStopDate; }
            set { mStopDate = ApiDateHelper.NoTimezoneDateOnly(value); }
        }
        /// <summary>
        /// Values in these enums follow declaration order from zero, so reordering or inserting
        /// members changes the number behind each name wherever integer values are used.
        /// </summary>
        public enum Frequency_Enum { Daily, Weekly, Monthly, Yearly }
        public Frequency_Enum Frequency { get; set; }
        public enum RelWkInMonth_Enum { First, Second, Third, Fourth, Last }
        public RelWkInMonth_Enum RelWkInMonth { get; set; }
        public enum RelDayOfWeek_Enum
        {
            Day, Weekday, WeekendDay, Sunday, Monday, Tuesday, Wednesday, Thursday,
            Friday, Saturday
        }
        public RelDayOfWeek_Enum RelDayOfWeek { get; set; }
        public int Interval { get; set; }
        public bool IsRelative { get; set; }
        public int OccurCount { get; set; }
        public bool OnSunday { get; set; }
        public bool OnMonday { get; set; }
        public bool OnTuesday { get; set; }
        public bool OnWednesday { get; set; }
        public bool OnThursday { get; set; }
        public bool OnFriday { get; set; }
        public bool OnSaturday { get; set; }
    }
}
