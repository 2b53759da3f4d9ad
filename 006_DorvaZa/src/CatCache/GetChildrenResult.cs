/*
 * Result listing the child categories of ParentCatID, stamped with the list's UTC creation time.
 */
using System;
using System.Collections.Generic;

namespace DorvaZa.CatCache
{
    public class GetChildrenResult : PermissionDeniedBase
    {
        public DateTime CreateUTCDate { get; set; }
        public string ParentCatID { get; set; }
        public List<CacheItem> CatList { get; set; }
    }
}
