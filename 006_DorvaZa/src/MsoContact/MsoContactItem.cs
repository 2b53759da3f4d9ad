/*
 * Holds one contact as plain values: identifiers and timestamps, name and company fields, three
 * address groups, telephone and fax numbers, e-mail and web entries, and a body with its own flag.
 * Each string property goes through a backing field and turns null into an empty string on both
 * read and write, so callers never get null back from a property. Most backing fields are public,
 * so code can bypass that rule by writing a field directly. The class has no methods and checks no
 * values beyond the null rule.
 */
using System;

namespace DorvaZa.MsoContact
{
    public class MsoContactItem
    {
        // Item Properties
        public String _AccID, _ItemID;
        /// <summary>
        /// Assigning null to AccID stores an empty string in _AccID, so the property and the field
        /// both read empty afterwards.
        /// </summary>
        public String AccID { get { return _AccID != null ? _AccID : String.Empty; } set { _AccID = (value != null ? value : String.Empty); } }
        public String ItemID { get { return _ItemID != null ? _ItemID : String.Empty; } set { _ItemID = (value != null ? value : String.Empty); } }
        /// <summary>
        /// Neither timestamp is normalized. An unassigned one reads as DateTime.MinValue, and as in
        /// the appointment item, no year adjustment applies.
        /// </summary>
        public DateTime CreationTime { get; set; }
        public DateTime LastModificationTime { get; set; }

        // ContactItem Properties
        private String _Title;
        public String Title { get { return _Title != null ? _Title : String.Empty; } set { _Title = (value != null ? value : String.Empty); } }
        private String _FirstName;
        public String FirstName { get { return _FirstName != null ? _FirstName : String.Empty; } set { _FirstName = (value != null ? value : String.Empty); } }
        private String _MiddleName;
        public String MiddleName { get { return _MiddleName != null ? _MiddleName : String.Empty; } set { _MiddleName = (value != null ? value : String.Empty); } }
        /// <summary>
        /// From LastName on, every backing field is public. Code that sets these fields directly
        /// must keep null out itself, or rely on the getters to hide it.
        /// </summary>
        public String _LastName;
        public String LastName { get { return _LastName != null ? _LastName : String.Empty; } set { _LastName = (value != null ? value : String.Empty); } }
        public String _Suffix;
        public String Suffix { get { return _Suffix != null ? _Suffix : String.Empty; } set { _Suffix = (value != null ? value : String.Empty); } }
        public String _NickName;
        public String NickName { get { return _NickName != null ? _NickName : String.Empty; } set { _NickName = (value != null ? value : String.Empty); } }
        public String _CompanyName;
        public String CompanyName { get { return _CompanyName != null ? _CompanyName : String.Empty; } set { _CompanyName = (value != null ? value : String.Empty); } }
        /// <summary>
        /// IsSensitivityPrivate is a plain Boolean and reads false when never assigned.
        /// </summary>
        public Boolean IsSensitivityPrivate { get; set; }
        public String _JobTitle;
        public String JobTitle { get { return _JobTitle != null ? _JobTitle : String.Empty; } set { _JobTitle = (value != null ? value : String.Empty); } }
        public String _Department;
        public String Department { get { return _Department != null ? _Department : String.Empty; } set { _Department = (value != null ? value : String.Empty); } }

        /// <summary>
        /// SelectedMailingAddress is an unchecked integer. The class puts no range on it and links
        /// it to no address group itself.
        /// </summary>
        public Int32 SelectedMailingAddress { get; set; }
        /// <summary>
        /// The business, home and other addresses each use the same five fields: street, city,
        /// state, postal code and country. An address with no parts assigned reads as five empty
        /// strings, not null.
        /// </summary>
        public String _BusinessAddressStreet;
        public String BusinessAddressStreet { get { return _BusinessAddressStreet != null ? _BusinessAddressStreet : String.Empty; } set { _BusinessAddressStreet = (value != null ? value : String.Empty); } }
        public String _BusinessAddressCity;
        public String BusinessAddressCity { get { return _BusinessAddressCity != null ? _BusinessAddressCity : String.Empty; } set { _BusinessAddressCity = (value != null ? value : String.Empty); } }
        public String _BusinessAddressState;
        public String BusinessAddressState { get { return _BusinessAddressState != null ? _BusinessAddressState : String.Empty; } set { _BusinessAddressState = (value != null ? value : String.Empty); } }
        public String _BusinessAddressPostalCode;
        public String BusinessAddressPostalCode { get { return _BusinessAddressPostalCode != null ? _BusinessAddressPostalCode : String.Empty; } set { _BusinessAddressPostalCode = (value != null ? value : String.Empty); } }
        public String _BusinessAddressCountry;
        public String BusinessAddressCountry { get { return _BusinessAddressCountry != null ? _BusinessAddressCountry : String.Empty; } set { _BusinessAddressCountry = (value != null ? value : String.Empty); } }

        /// <summary>
        /// The home group mirrors the business group field for field, so code that copies one group
        /// into another can map each field by name suffix.
        /// </summary>
        public String _HomeAddressStreet;
        public String HomeAddressStreet { get { return _HomeAddressStreet != null ? _HomeAddressStreet : String.Empty; } set { _HomeAddressStreet = (value != null ? value : String.Empty); } }
        public String _HomeAddressCity;
        public String HomeAddressCity { get { return _HomeAddressCity != null ? _HomeAddressCity : String.Empty; } set { _HomeAddressCity = (value != null ? value : String.Empty); } }
        public String _HomeAddressState;
        public String HomeAddressState { get { return _HomeAddressState != null ? _HomeAddressState : String.Empty; } set { _HomeAddressState = (value != null ? value : String.Empty); } }
        public String _HomeAddressPostalCode;
        public String HomeAddressPostalCode { get { return _HomeAddressPostalCode != null ? _HomeAddressPostalCode : String.Empty; } set { _HomeAddressPostalCode = (value != null ? value : String.Empty); } }
        public String _HomeAddressCountry;
        public String HomeAddressCountry { get { return _HomeAddressCountry != null ? _HomeAddressCountry : String.Empty; } set { _HomeAddressCountry = (value != null ? value : String.Empty); } }

        public String _OtherAddressStreet;
        public String OtherAddressStreet { get { return _OtherAddressStreet != null ? _OtherAddressStreet : String.Empty; } set { _OtherAddressStreet = (value != null ? value : String.Empty); } }
        public String _OtherAddressCity;
        public String OtherAddressCity { get { return _OtherAddressCity != null ? _OtherAddressCity : String.Empty; } set { _OtherAddressCity = (value != null ? value : String.Empty); } }
        public String _OtherAddressState;
        public String OtherAddressState { get { return _OtherAddressState != null ? _OtherAddressState : String.Empty; } set { _OtherAddressState = (value != null ? value : String.Empty); } }
        public String _OtherAddressPostalCode;
        public String OtherAddressPostalCode { get { return _OtherAddressPostalCode != null ? _OtherAddressPostalCode : String.Empty; } set { _OtherAddressPostalCode = (value != null ? value : String.Empty); } }
        public String _OtherAddressCountry;
        public String OtherAddressCountry { get { return _OtherAddressCountry != null ? _OtherAddressCountry : String.Empty; } set { _OtherAddressCountry = (value != null ? value : String.Empty); } }

        /// <summary>
        /// Telephone and fax numbers are free text with no format or digit check, so any string is
        /// accepted, including an empty one.
        /// </summary>
        public String _AssistantTelephoneNumber;
        public String AssistantTelephoneNumber { get { return _AssistantTelephoneNumber != null ? _AssistantTelephoneNumber : String.Empty; } set { _AssistantTelephoneNumber = (value != null ? value : String.Empty); } }
        public String _BusinessTelephoneNumber;
        public String BusinessTelephoneNumber { get { return _BusinessTelephoneNumber != null ? _BusinessTelephoneNumber : String.Empty; } set { _BusinessTelephoneNumber = (value != null ? value : String.Empty); } }
        public String _Business2TelephoneNumber;
        public String Business2TelephoneNumber { get { return _Business2TelephoneNumber != null ? _Business2TelephoneNumber : String.Empty; } set { _Business2TelephoneNumber = (value != null ? value : String.Empty); } }
        public String _BusinessFaxNumber;
        public String BusinessFaxNumber { get { return _BusinessFaxNumber != null ? _BusinessFaxNumber : String.Empty; } set { _BusinessFaxNumber = (value != null ? value : String.Empty); } }

        public String _CallbackTelephoneNumber;
        public String CallbackTelephoneNumber { get { return _CallbackTelephoneNumber != null ? _CallbackTelephoneNumber : String.Empty; } set { _CallbackTelephoneNumber = (value != null ? value : String.Empty); } }

        public String _CarTelephoneNumber;
        public String CarTelephoneNumber { get { return _CarTelephoneNumber != null ? _CarTelephoneNumber : String.Empty; } set { _CarTelephoneNumber = (value != null ? value : String.Empty); } }

        public String _CompanyMainTelephoneNumber;
        public String CompanyMainTelephoneNumber { get { return _CompanyMainTelephoneNumber != null ? _CompanyMainTelephoneNumber : String.Empty; } set { _CompanyMainTelephoneNumber = (value != null ? value : String.Empty); } }

        public String _HomeTelephoneNumber;
        public String HomeTelephoneNumber { get { return _HomeTelephoneNumber != null ? _HomeTelephoneNumber : String.Empty; } set { _HomeTelephoneNumber = (value != null ? value : String.Empty); } }
        public String _Home2TelephoneNumber;
        public String Home2TelephoneNumber { get { return _Home2TelephoneNumber != null ? _Home2TelephoneNumber : String.Empty; } set { _Home2TelephoneNumber = (value != null ? value : String.Empty); } }
        public String _HomeFaxNumber;
        public String HomeFaxNumber { get { return _HomeFaxNumber != null ? _HomeFaxNumber : String.Empty; } set { _HomeFaxNumber = (value != null ? value : String.Empty); } }

        public String _MobileTelephoneNumber;
        public String MobileTelephoneNumber { get { return _MobileTelephoneNumber != null ? _MobileTelephoneNumber : String.Empty; } set { _MobileTelephoneNumber = (value != null ? value : String.Empty); } }

        public String _OtherTelephoneNumber;
        public String OtherTelephoneNumber { get { return _OtherTelephoneNumber != null ? _OtherTelephoneNumber : String.Empty; } set { _OtherTelephoneNumber = (value != null ? value : String.Empty); } }
        public String _OtherFaxNumber;
        public String OtherFaxNumber { get { return _OtherFaxNumber != null ? _OtherFaxNumber : String.Empty; } set { _OtherFaxNumber = (value != null ? value : String.Empty); } }

        public String _PagerNumber;
        public String PagerNumber { get { return _PagerNumber != null ? _PagerNumber : String.Empty; } set { _PagerNumber = (value != null ? value : String.Empty); } }

        /// <summary>
        /// PrimaryTelephoneNumber is its own stored string. Nothing here derives it from the other
        /// numbers or keeps it in step with them.
        /// </summary>
        public String _PrimaryTelephoneNumber;
        public String PrimaryTelephoneNumber { get { return _PrimaryTelephoneNumber != null ? _PrimaryTelephoneNumber : String.Empty; } set { _PrimaryTelephoneNumber = (value != null ? value : String.Empty); } }

        public String _RadioTelephoneNumber;
        public String RadioTelephoneNumber { get { return _RadioTelephoneNumber != null ? _RadioTelephoneNumber : String.Empty; } set { _RadioTelephoneNumber = (value != null ? value : String.Empty); } }

        public String _TelexNumber;
        public String TelexNumber { get { return _TelexNumber != null ? _TelexNumber : String.Empty; } set { _TelexNumber = (value != null ? value : String.Empty); } }
        public String _TTYTDDTelephoneNumber;
        public String TTYTDDTelephoneNumber { get { return _TTYTDDTelephoneNumber != null ? _TTYTDDTelephoneNumber : String.Empty; } set { _TTYTDDTelephoneNumber = (value != null ? value : String.Empty); } }

        /// <summary>
        /// Each of the three e-mail slots is a triple of address, display name and address type,
        /// held in separate properties. Setting an address leaves its display name and type
        /// unchanged.
        /// </summary>
        public String _Email1Address;
        public String Email1Address { get { return _Email1Address != null ? _Email1Address : String.Empty; } set { _Email1Address = (value != null ? value : String.Empty); } }
        public String _Email2Address;
        public String Email2Address { get { return _Email2Address != null ? _Email2Address : String.Empty; } set { _Email2Address = (value != null ? value : String.Empty); } }
        public String _Email3Address;
        public String Email3Address { get { return _Email3Address != null ? _Email3Address : String.Empty; } set { _Email3Address = (value != null ? value : String.Empty); } }
        /// <summary>
        /// IMAddress is a separate string with no link to the three e-mail slots.
        /// </summary>
        public String _IMAddress;
        public String IMAddress { get { return _IMAddress != null ? _IMAddress : String.Empty; } set { _IMAddress = (value != null ? value : String.Empty); } }

        /// <summary>
        /// Display names are stored apart from the addresses, so an empty display name next to a
        /// filled address is allowed.
        /// </summary>
        public String _Email1DisplayName;
        public String Email1DisplayName { get { return _Email1DisplayName != null ? _Email1DisplayName : String.Empty; } set { _Email1DisplayName = (value != null ? value : String.Empty); } }
        public String _Email2DisplayName;
        public String Email2DisplayName { get { return _Email2DisplayName != null ? _Email2DisplayName : String.Empty; } set { _Email2DisplayName = (value != null ? value : String.Empty); } }
        public String _Email3DisplayName;
        public String Email3DisplayName { get { return _Email3DisplayName != null ? _Email3DisplayName : String.Empty; } set { _Email3DisplayName = (value != null ? value : String.Empty); } }

        /// <summary>
        /// Address types are free strings, and no list of allowed values is checked here.
        /// </summary>
        public String _Email1AddressType;
        public String Email1AddressType { get { return _Email1AddressType != null ? _Email1AddressType : String.Empty; } set { _Email1AddressType = (value != null ? value : String.Empty); } }
        public String _Email2AddressType;
        public String Email2AddressType { get { return _Email2AddressType != null ? _Email2AddressType : String.Empty; } set { _Email2AddressType = (value != null ? value : String.Empty); } }
        public String _Email3AddressType;
        public String Email3AddressType { get { return _Email3AddressType != null ? _Email3AddressType : String.Empty; } set { _Email3AddressType = (value != null ? value : String.Empty); } }

        /// <summary>
        /// WebPage, PersonalHomePage and BusinessHomePage are three independent strings, and none
        /// is derived from another.
        /// </summary>
        public String _WebPage;
        public String WebPage { get { return _WebPage != null ? _WebPage : String.Empty; } set { _WebPage = (value != null ? value : String.Empty); } }

        public String _PersonalHomePage;
        public String PersonalHomePage { get { return _PersonalHomePage != null ? _PersonalHomePage : String.Empty; } set { _PersonalHomePage = (value != null ? value : String.Empty); } }

        public String _BusinessHomePage;
        public String BusinessHomePage { get { return _BusinessHomePage != null ? _BusinessHomePage : String.Empty; } set { _BusinessHomePage = (value != null ? value : String.Empty); } }

        public String _Body;
        public String Body { get { return _Body != null ? _Body : String.Empty; } set { _Body = (value != null ? value : String.Empty); } }
        /// <summary>
        /// The Body setter never touches BodyIsSet, so assigning Body, even with text, leaves this
        /// flag false unless code sets it separately. This keeps an empty Body with the flag true
        /// apart from an empty Body with the flag false, which the null rule alone cannot do.
        /// </summary>
        public Boolean BodyIsSet { get; set; }
    }
}
