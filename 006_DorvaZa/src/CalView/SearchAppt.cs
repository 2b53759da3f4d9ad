/*
 * Pairs an appointment returned by a search with its ViewDate.
 */
using System;

namespace DorvaZa.CalView
{
    public class SearchAppt
    {
        public DateTime ViewDate { get; set; }
        public CalAppt Appt { get; set; }
    }
}
