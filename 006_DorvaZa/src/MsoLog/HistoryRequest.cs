/*
 * Request limiting history by item count and by days back.
 */
using System;

namespace DorvaZa.MsoLog
{
    public class HistoryRequest : ApiRequest
    {
        public Int32 MaxItems { get; set; }
        public Int32 MaxDaysBack { get; set; }
    }
}
