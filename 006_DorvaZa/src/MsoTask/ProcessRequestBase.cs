/*
 * Request base in the task namespace, adding a DoDebug flag to ApiRequest.
 */
using System;

namespace DorvaZa.MsoTask
{
    public class ProcessRequestBase : ApiRequest
    {
        public Boolean DoDebug { get; set; }
    }
}
