/*
 * Holds one appointment as plain settable values: identifiers and timestamps, appointment fields
 * and a recurrence pattern. Every string property reads and writes through a public backing field,
 * and turns null into an empty string. Four recurrence dates are pushed forward to the year 1753
 * when they are set earlier than that. Two helper methods read the stored flag and codes without
 * changing anything.
 */
using System;

namespace DorvaZa.MsoAppt
{
    public class MsoApptItem
    {
        // Item Properties
        public String _AccID, _ItemID;
        public String AccID { get { return _AccID != null ? _AccID : String.Empty; } set { _AccID = (value != null ? value : String.Empty); } }
        public String ItemID { get { return _ItemID != null ? _ItemID : String.Empty; } set { _ItemID = (value != null ? value : String.Empty); } }
        /// <summary>
        /// CreationTime and LastModificationTime get no year adjustment, and they read as
        /// DateTime.MinValue until assigned.
        /// </summary>
        public DateTime CreationTime { get; set; }
        public DateTime LastModificationTime { get; set; }

        // AppointmentItem Properties
        public String _Subject;
        public String Subject { get { return _Subject != null ? _Subject : String.Empty; } set { _Subject = (value != null ? value : String.Empty); } }

        public String _Location;
        public String Location { get { return _Location != null ? _Location : String.Empty; } set { _Location = (value != null ? value : String.Empty); } }

        public String _Body;
        public String Body { get { return _Body != null ? _Body : String.Empty; } set { _Body = (value != null ? value : String.Empty); } }

        public bool AllDayEvent { get; set; }

        /// <summary>
        /// StartDate and EndDate are stored exactly as given; only the recurrence dates further
        /// down are moved to 1753.
        /// </summary>
        public DateTime StartDate { get; set; }
        public DateTime EndDate { get; set; }
        public Int32 Sensitivity { get; set; }
        public Int32 BusyStatus { get; set; }
        public Boolean IsMeeting { get; set; }
        public Boolean IsRecurring { get; set; }
        public Int32 RecurrenceState { get; set; }
        public Int32 RecurrenceType { get; set; }
        public Int32 RecurrenceOccurrences { get; set; }

        // RecurrencePattern Properties
        // Dates before 1753 are moved to the year 1753,
        // keeping month, day and time of day.
        private DateTime dStartDate; // RecurrencePatternStartDate
        /// <summary>
        /// Until assigned, the getter returns DateTime.MinValue, because the year adjustment runs
        /// only in the setter. The test is strictly less than 1753. A year 1700 value keeps its
        /// month, day, hour, minute and second but gets year 1753, while a value already in 1753 is
        /// stored unchanged.
        /// </summary>
        public DateTime RecurrencePatternStartDate
        {
            get { return dStartDate; }
            set
            {
                if (value.Year < 1753)
                    dStartDate = new DateTime(1753, value.Month, value.Day, value.Hour, value.Minute, value.Second);
                else
                    dStartDate = value;
            }
        }

        private DateTime dEndDate; // RecurrencePatternEndDate
        public DateTime RecurrencePatternEndDate
        {
            get { return dEndDate; }
            set
            {
                if (value.Year < 1753)
                    dEndDate = new DateTime(1753, value.Month, value.Day, value.Hour, value.Minute, value.Second);
                else
                    dEndDate = value;
            }
        }

        /// <summary>
        /// RecurrenceStartTime and RecurrenceEndTime are full DateTime values, so they get the same
        /// year adjustment as the pattern dates, each in its own private backing field.
        /// </summary>
        private DateTime dStartTime; // RecurrenceStartTime
        public DateTime RecurrenceStartTime
        {
            get { return dStartTime; }
            set
            {
                if (value.Year < 1753)
                    dStartTime = new DateTime(1753, value.Month, value.Day, value.Hour, value.Minute, value.Second);
                else
                    dStartTime = value;
            }
        }
        
        private DateTime dEndTime; // RecurrenceEndTime
        public DateTime RecurrenceEndTime
        {
            get { return dEndTime; }
            set
            {
                if (value.Year < 1753)
                    dEndTime = new DateTime(1753, value.Month, value.Day, value.Hour, value.Minute, value.Second);
                else
                    dEndTime = value;
            }
        }
        
        public Int32 RecurrenceDayOfMonth { get; set; }
        public Int32 RecurrenceDayOfWeekMask { get; set; }
        public Int32 RecurrenceInterval { get; set; }
        public Int32 RecurrenceInstance { get; set; }
        public Int32 RecurrenceMonthOfYear { get; set; }
        public Boolean RecurrenceNoEndDate { get; set; }

        /// <summary>
        /// Returns true only when IsRecurring is set and RecurrenceState equals 1. A recurring item
        /// with any other state returns false, and so does state 1 with IsRecurring false.
        /// </summary>
        public Boolean IsRecurringMaster()
        {
            return (IsRecurring && RecurrenceState == 1);
        }

        /// <summary>
        /// Accepts RecurrenceType values 0, 1, 2, 3, 5 and 6; 4, negatives and anything above 6
        /// return false.
        /// </summary>
        public Boolean IsRecurrenceTypeValid()
        {
            return (RecurrenceType >= 0 && RecurrenceType <=6 && RecurrenceType!=4);
        }
    }
}
