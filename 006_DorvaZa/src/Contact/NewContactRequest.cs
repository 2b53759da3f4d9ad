using System;

namespace DorvaZa.Contact
{
    /// <summary>
    /// A new contact in one flat block: name, one address, four phones, one email and website.
    /// IsHomeAddress marks the address as home rather than business.
    /// </summary>
    public class NewContactRequest : ApiRequest
    {
        public Boolean AddToMyPB { get; set; }
        public string Title { get; set; }
        public string FirstName { get; set; }
        public string MiddleName { get; set; }
        public string LastName { get; set; }
        public string PostName { get; set; }
        public string Company { get; set; }
        public string PhoneMobile { get; set; }
        public string PhoneBusiness { get; set; }
        public string PhoneHome { get; set; }
        public string PhoneOther { get; set; }
        public string Email { get; set; }
        public string Website { get; set; }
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
