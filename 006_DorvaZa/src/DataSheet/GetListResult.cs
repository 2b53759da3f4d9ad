/*
 * PermissionDeniedBase result repeating the request's IDs and IncludeFieldNames flag, with
 * DataSheetItem and FieldName lists that both start null.
 */
using System;
using System.Collections.Generic;

namespace DorvaZa.DataSheet
{
    public class GetListResult : PermissionDeniedBase
    {
        public string EntryID { get; set; }
        public string UserID { get; set; }
        public Boolean IncludeFieldNames { get; set; }
        public List<DataSheetItem> DataSheets { get; set; }
        public List<FieldName> FieldNames { get; set; }
    }
}
