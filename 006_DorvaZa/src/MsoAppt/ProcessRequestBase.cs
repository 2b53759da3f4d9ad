/*
 * Base for these requests, adding a DoDebug flag to ApiRequest.
 */
using System;

namespace DorvaZa.MsoAppt
{
    public class ProcessRequestBase : ApiRequest
    {
        public Boolean DoDebug { get; set; }
    }
}
