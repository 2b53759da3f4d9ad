/*
 * Request adding a single ItemID string to ProcessRequestBase.
 */
using System;

namespace DorvaZa.MsoAppt
{
    public class ProcessRemoveMsoRequest : ProcessRequestBase
    {
        public String ItemID { get; set; }
    }
}
