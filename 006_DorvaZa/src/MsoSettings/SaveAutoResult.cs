/*
 * Reply whose IsSaved flag reads false until set.
 */
using System;

namespace DorvaZa.MsoSettings
{
    public class SaveAutoResult : PermissionDeniedBase
    {
        public Boolean IsSaved { get; set; }
    }
}
