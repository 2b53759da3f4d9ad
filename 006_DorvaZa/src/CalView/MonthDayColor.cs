/*
 * Colour for one date in a month view, given by a colour ID and a background value.
 */
using System;

namespace DorvaZa.CalView
{
    public class MonthDayColor
    {
        public DateTime ColorDate { get; set; }
        public string ColorID { get; set; }
        public int ColorBackground { get; set; }
    }
}
