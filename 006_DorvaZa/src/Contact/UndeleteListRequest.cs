/*
 * ApiRequest payload with a list of entry IDs, a DoRestoreToFolder flag and a folder name; the
 * list starts null.
 */
using System;
using System.Collections.Generic;

namespace DorvaZa.Contact
{
    public class UndeleteListRequest : ApiRequest
    {
        public Boolean DoRestoreToFolder { get; set; }
        public string RestoreFolderName { get; set; }
        public List<string> EntryIDs { get; set; }
    }
}
