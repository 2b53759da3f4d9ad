/*
 * Abstract base for the folder edit get replies. It adds an edit flag, the folder name, and the
 * creator's and last editor's IDs with UTC times.
 */
using System;

namespace DorvaZa.Folder
{
    public abstract class ResultBaseEditGet : ResultBase
    {
        public bool CanEdit { get; set; }
        public string Name { get; set; } = string.Empty;

        public string CreateUid { get; set; } = string.Empty;
        public DateTime CreateUTCDate { get; set; }

        public string EditUid { get; set; } = string.Empty;
        public DateTime EditUTCDate { get; set; }
    }
}
