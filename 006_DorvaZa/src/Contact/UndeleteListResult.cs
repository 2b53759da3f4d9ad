/*
 * PermissionDeniedBase result describing a restore folder by a created flag, root and folder IDs
 * with int types, a folder name, and the list of restored entry IDs.
 */
using System;
using System.Collections.Generic;

namespace DorvaZa.Contact
{
    public class UndeleteListResult : PermissionDeniedBase
    {
        public Boolean RestoreFolderCreated { get; set; }
        public string RestoreRootID { get; set; }
        public int RestoreRootType { get; set; }
        public string RestoreFolderID { get; set; }
        public int RestoreFolderType { get; set; }
        public string RestoreFolderName { get; set; }

        public List<string> RestoredEntryIDs { get; set; }
    }
}
