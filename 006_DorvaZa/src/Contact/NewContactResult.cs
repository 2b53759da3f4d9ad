/*
 * PermissionDeniedBase result with an IsSaved flag and the new entry's ID, first name, last name
 * and company listing.
 */
using System;

namespace DorvaZa.Contact
{
    public class NewContactResult : PermissionDeniedBase
    {
        public Boolean IsSaved { get; set; }
        public string NewEntryID { get; set; }
        public string NewFirstName { get; set; }
        public string NewLastName { get; set; }
        public string NewCompanyListing { get; set; }
    }
}
