using System.Collections.Generic;

namespace DorvaZa.Pipeline
{
    /// <summary>
    /// Reports whether the sent email was logged and which pipelines it touched.
    /// </summary>
    public class LogSentEmailResult : PermissionDeniedBase
    {
        public bool IsLogged { get; set; }

        public string SentEmailID { get; set; }
        /// <summary>
        /// Pipelines the email was logged to.
        /// </summary>
        public List<string> PipelineIDs { get; set; }

        // (start at 1000) For testing if the SP EnvelopeOverride_Layout can find the EntryID, if it was a master contact in the message.
        // See wwwroot\SentEmail2.aspx.cs, the routine SentEmailLog(), where this data is sent to WebServices as GET parameters.
        public string EntryID { get; set; }
    }
}
