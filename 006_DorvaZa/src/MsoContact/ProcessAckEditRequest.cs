/*
 * Request adding an AccID string to its ProcessRequestBase.
 */
using System;

namespace DorvaZa.MsoContact
{
    public class ProcessAckEditRequest : ProcessRequestBase
    {
        public String AccID { get; set; }
    }
}
