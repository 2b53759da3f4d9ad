/*
 * Request adding an AccID string to ProcessRequestBase's DoDebug flag.
 */
using System;

namespace DorvaZa.MsoAppt
{
    public class ProcessAckEditRequest : ProcessRequestBase
    {
        public String AccID { get; set; }
    }
}
