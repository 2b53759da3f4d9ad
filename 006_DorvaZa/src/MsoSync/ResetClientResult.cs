/*
 * Reply with one done flag for each of ResetClientRequest's three reset flags.
 */
using System;

namespace DorvaZa.MsoSync
{
    public class ResetClientResult : PermissionDeniedBase
    {
        public Boolean ResetContactDone { get; set; }
        public Boolean ResetApptDone { get; set; }
        public Boolean ResetTaskDone { get; set; }
    }
}
