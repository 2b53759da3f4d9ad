using System;
using System.Collections.Generic;

namespace DorvaZa.ContactDup
{
    /// <summary>
    /// Echoes the match options used, together with the matched pairs.
    /// </summary>
    public class SearchResult
    {
        /// <summary>
        /// These three flags echo the request criteria.
        /// </summary>
        public bool SameEmail { get; set; }
        public bool SamePhone { get; set; }
        public bool SameAddress { get; set; }

        // False (default): Value1 match or Value2 match or Value3 match.
        // True:            Value1 match and Value2 match and Value3 match.
        public bool RequireAllSameValues { get; set; }

        // Item1 has lowest EntryID between dup pair, Item2 second EntryID higher.
        public List<Tuple<string, string>> Items { get; set; }
    }
}
