/*
 * Reply adding a ResponseAccID string and an MsoContactItem to its base.
 */
using System;

namespace DorvaZa.MsoContact
{
    public class ProcessNextChangeResult : ProcessResultBase
    {
        public String ResponseAccID { get; set; }
        public MsoContactItem Contact { get; set; }
    }
}
