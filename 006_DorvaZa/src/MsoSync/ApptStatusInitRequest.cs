/*
 * Request holding a single IsFirstLogin flag, false unless set.
 */
using System;

namespace DorvaZa.MsoSync
{
    public class ApptStatusInitRequest : ApiRequest
    {
        public Boolean IsFirstLogin { get; set; }
    }
}
