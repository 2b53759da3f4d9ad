/*
 * Abstract base for the edit-get results: it adds an edit flag, the list name, and the creator and
 * editor IDs, each with a UTC time.
 */
using System;

namespace DorvaZa.Lists
{
    public abstract class ResultBaseEditGet : ResultBase
    {
		public bool CanEdit { get; set; }
		public string Name { get; set; }
		public string CreateUid { get; set; }
        public DateTime CreateUTCDate { get; set; }
		public string EditUid { get; set; }
		public DateTime EditUTCDate { get; set; }
	}
}
