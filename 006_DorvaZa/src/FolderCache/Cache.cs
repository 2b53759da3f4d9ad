/*
 * Snapshot of the folder-cache roots, stamped with its UTC creation time.
 */
using System;
using System.Collections.Generic;

namespace DorvaZa.FolderCache
{
    public class Cache
    {
        public DateTime CreateUTCDate { get; set; }

        public List<RootItem> Roots { get; set; }
    }
}
