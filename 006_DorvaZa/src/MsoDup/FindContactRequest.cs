/*
 * Carries the contact fields sent for a duplicate search: names, company, a privacy flag, six
 * telephone numbers, one e-mail address, and a single street and city. Unlike MsoContactItem,
 * these are plain auto-properties with no null-to-empty rule, so any of them may be null.
 */
using System;

namespace DorvaZa.MsoDup
{
    public class FindContactRequest : ApiRequest
    {

        // This will force a find on a different owner,
        // e.g. company level dups.
        public String ForcedOwnerUid { get; set; }

        public String FirstName { get; set; }
        public String LastName { get; set; }
        public String CompanyName { get; set; }
        public Boolean IsSensitivityPrivate { get; set; }

        public String BusinessTelephoneNumber { get; set; }
        public String Business2TelephoneNumber { get; set; }
        public String HomeTelephoneNumber { get; set; }
        public String Home2TelephoneNumber { get; set; }
        public String MobileTelephoneNumber { get; set; }
        public String CarTelephoneNumber { get; set; }

        public String Email1Address { get; set; }

        public String Street1 { get; set; }
        public String City { get; set; }
    }
}
