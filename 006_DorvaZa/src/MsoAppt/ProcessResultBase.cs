/*
 * Base for these replies, adding an integer ResponseAction to PermissionDeniedBase.
 */
using System;

namespace DorvaZa.MsoAppt
{
    public class ProcessResultBase : PermissionDeniedBase
    {
        public Int32 ResponseAction { get; set; }
    }
}
