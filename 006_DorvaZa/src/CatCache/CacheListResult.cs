/*
 * Result holding the cached category list, the list's UTC creation time and whether the caller may
 * manage categories.
 */
using System;
using System.Collections.Generic;

namespace DorvaZa.CatCache
{
    public class CacheListResult : PermissionDeniedBase
    {
        public DateTime CreateUTCDate { get; set; }
        public bool CanManageCats { get; set; }
        public List<CacheItem> CatList { get; set; }
    }
}
