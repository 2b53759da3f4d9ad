/*
 * Request adding an AccID string to ProcessRequestBase's DoDebug flag.
 */
using System;

namespace DorvaZa.MsoAppt
{
    public class ProcessAckDeleteRequest : ProcessRequestBase
    {
        public String AccID { get; set; }
    }
}
