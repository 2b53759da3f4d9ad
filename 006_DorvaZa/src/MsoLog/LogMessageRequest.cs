/*
 * Request carrying a sync id, a message text and an integer log code.
 */
using System;

namespace DorvaZa.MsoLog
{
    public class LogMessageRequest : ApiRequest
    {
        public String SyncID { get; set; }
        public String Message { get; set; }
        public Int32 LogCode { get; set; }
    }
}
