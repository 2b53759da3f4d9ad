/*
 * PermissionDeniedBase result with an IsSaved flag and a DataSheetItem, null until assigned.
 */
using System;

namespace DorvaZa.DataSheet
{
    public class AddResult : PermissionDeniedBase
    {
        public Boolean IsSaved { get; set; }
        public DataSheetItem Item { get; set; }
    }
}
