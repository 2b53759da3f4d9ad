/*
 * Zipcode items found by a distance search, with no permission or error flags.
 */
using System.Collections.Generic;

namespace DorvaZa.Zipcode
{
    public class DistanceResult
    {
        public List<ZipcodeItem> Items { get; set; }
    }
}
