/*
 * Carries the reply to a contact-parse call as one flat block of name, phone, email, web and
 * address fields. It mirrors NewContactRequest, but phones end in Number rather than starting with
 * Phone, and there is no MiddleName, PostName or AddToMyPB, so copying between the two needs those
 * names mapped by hand.
 */
using System;

namespace DorvaZa.Contact
{
    /// <summary>
    /// The fields found in the parsed text. IsNameUsed tells whether the name fields were filled
    /// from it; ParseText and ParseOption echo the request.
    /// </summary>
    public class ParseContactResult : PermissionDeniedBase
    {
        public Boolean IsParsed { get; set; }
        public string ParseText { get; set; }
        public Int32 ParseOption { get; set; }
        public Boolean IsNameUsed { get; set; }
        public string Title { get; set; }
        public string FirstName { get; set; }
        public string LastName { get; set; }
        public string Company { get; set; }
        public string MobileNumber { get; set; }
        public string BusinessNumber { get; set; }
        public string HomeNumber { get; set; }
        public string OtherNumber { get; set; }
        public string Email { get; set; }
        public string Website { get; set; }
        /// <summary>
        /// As in NewContactRequest, marks the single address block as home rather than business.
        /// </summary>
        public Boolean IsHomeAddress { get; set; }
        public string Position { get; set; }
        public string Dept { get; set; }
        public string StreetA { get; set; }
        public string StreetB { get; set; }
        public string City { get; set; }
        public string State { get; set; }
        public string Zip { get; set; }
        public string County { get; set; }
        public string Country { get; set; }
        public string Notes { get; set; }
    }
}
