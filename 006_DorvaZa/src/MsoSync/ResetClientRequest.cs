/*
 * Request with one reset flag each for contacts, appointments and tasks.
 */
using System;

namespace DorvaZa.MsoSync
{
    public class ResetClientRequest : ApiRequest
    {
        public Boolean ResetContact { get; set; }
        public Boolean ResetAppt { get; set; }
        public Boolean ResetTask { get; set; }
    }
}
