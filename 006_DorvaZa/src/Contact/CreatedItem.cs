/*
 * Creator and last editor IDs with UTC timestamps; each DateTime stays default(DateTime) until
 * assigned.
 */
using System;

namespace DorvaZa.Contact
{
    public class CreatedItem
    {
        public string CreateUid { get; set; } = "";
        public DateTime CreateUTCDate { get; set; }
        public string EditUid { get; set; } = "";
        public DateTime EditUTCDate { get; set; }
    }
}
