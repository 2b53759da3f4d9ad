/*
 * Stores the automatic update schedule as integers. Named setters and tests for the UpdateMode and
 * Frequency codes listed below spare callers the raw numbers.
 */
using System;

namespace DorvaZa.MsoSettings
{
    /*
     * UpdateMode
     * ----------
     * 0 = Automatic, any other value = Manual
     *
     * Frequency
     * ---------
     * 0 = Weekly
     * 1 = Once daily
     * 2 = Twice daily
     * 3 = Hourly
     * 4 = Minutes
     */
    public class AutoSettings {
        public int UpdateMode { get; set; }
        public int Frequency { get; set; }
        public int EveryWeekday { get; set; }
        public int EveryHour { get; set; }
        public DateTime StartTime { get; set; }
        public int EveryMinute { get; set; }

        public void SetUpdateModeToAuto() { UpdateMode = 0; }
        /// <summary>
        /// Stores 1, but any nonzero value counts as manual, so a mode of 5 loaded from elsewhere
        /// also tests as manual. The auto and manual tests always return opposite results.
        /// </summary>
        public void SetUpdateModeToManual() { UpdateMode = 1; }
        public Boolean IsUpdateModeAuto() { return UpdateMode == 0; }
        public Boolean IsUpdateModeManual() { return UpdateMode != 0; }

        public void SetFrequencyToHourly() { Frequency = 3; }
        public void SetFrequencyToMinutes() { Frequency = 4; }
        public void SetFrequencyToOnceDaily() { Frequency = 1; }
        public void SetFrequencyToTwiceDaily() { Frequency = 2; }
        public void SetFrequencyToWeekly() { Frequency = 0; }
        /// <summary>
        /// A Frequency outside 0 to 4, such as 9, makes all five frequency tests return false.
        /// </summary>
        public Boolean IsFrequencyHourly() { return Frequency == 3; }
        public Boolean IsFrequencyMinutes() { return Frequency == 4; }
        public Boolean IsFrequencyOnceDaily() { return Frequency == 1; }
        public Boolean IsFrequencyTwiceDaily() { return Frequency == 2; }
        public Boolean IsFrequencyWeekly() { return Frequency == 0; }
    }
}
