/*
 * Request adding an AccID string to its ProcessRequestBase.
 */
using System;

namespace DorvaZa.MsoContact
{
    public class ProcessRemoveAccRequest : ProcessRequestBase
    {
        public String AccID { get; set; }
    }
}
