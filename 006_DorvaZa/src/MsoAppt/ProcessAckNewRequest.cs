/*
 * Request adding AccID and ItemID strings to ProcessRequestBase.
 */
using System;

namespace DorvaZa.MsoAppt
{
    public class ProcessAckNewRequest : ProcessRequestBase
    {
        public String AccID { get; set; }
        public String ItemID { get; set; }
    }
}
