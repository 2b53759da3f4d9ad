/*
 * Reply pairing ResponseAction with a ResponseAccID string and an MsoApptItem.
 */
using System;

namespace DorvaZa.MsoAppt
{
    public class ProcessNextChangeResult : ProcessResultBase
    {
        public String ResponseAccID { get; set; }
        public MsoApptItem ApptItem { get; set; }
    }
}
