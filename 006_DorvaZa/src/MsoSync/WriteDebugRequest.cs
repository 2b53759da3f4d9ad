/*
 * Request carrying a single debug message string, null until assigned.
 */
using System;

namespace DorvaZa.MsoSync
{
    public class WriteDebugRequest : ApiRequest
    {
        public String Message { get; set; }
    }
}
