using System;
using System.Collections.Generic;

namespace DorvaZa.BigHeader
{ 
    /// <summary>
    /// Generic log record of key and value. ItemValue holds the logged import or export content as
    /// text.
    /// </summary>
    public class BigHeaderItem
    {
        public string RecordID { get; set; }
        public DateTime CreateUTCDate { get; set; }
        public string OwnerUid { get; set; }
        public string OwnerName { get; set; }
        public string ItemKey { get; set; }
        public string ItemValue { get; set; }
    }

    public class GetExportListRequest : ApiRequest 
    { 
        /// <summary>
        /// Narrows the list to records created by a proxy. ContainingText filters further by text.
        /// </summary>
        public bool GetCreatedByProxyOnly { get; set; }
        public string ContainingText { get; set; }
    }

    public class GetExportListResult : PermissionDeniedBase 
    {
        public List<BigHeaderItem> BigHeaders { get; set; }
    }

    /// <summary>
    /// Only the value is sent. The record ID and owner are set on the server and come back in the
    /// result.
    /// </summary>
    public class SaveExportLogRequest : ApiRequest 
    {
        public string ItemValue { get; set; } 
        //implicit params passed in ApiRequest:
        //recordid (guid is created server side, is required to match client and server, and is the result of the save)
        //user (the current login user, guest or named) is the OwnerUid RecordId, OwnerName is fetched from database
    }

    public class SaveImportLogRequest : ApiRequest 
    {
        public string ItemValue { get; set; } 
        //implicit params passed in ApiRequest:
        //recordid (guid is created server side, is required to match client and server, and is the result of the save)
        //user (the current login user, guest or named) is the OwnerUid RecordId, OwnerName is fetched from database
    }

    public class GetImportListRequest : ApiRequest 
    { 
        public bool GetCreatedByProxyOnly { get; set; }
        public string ContainingText { get; set; }
    }

    public class SaveExportLogResult : PermissionDeniedBase 
    {
        public bool IsSaved { get; set; }
        /// <summary>
        /// RecordID is the ID created on the server and is what the client must keep to refer to
        /// this log.
        /// </summary>
        public string RecordID { get; set; }
    }

    public class SaveImportLogResult : PermissionDeniedBase 
    {
        public bool IsSaved { get; set; } 
        public string RecordID { get; set; }
    }

    public class GetImportListResult : PermissionDeniedBase 
    {
        public List<BigHeaderItem> BigHeaders { get; set; }
    } 
}
