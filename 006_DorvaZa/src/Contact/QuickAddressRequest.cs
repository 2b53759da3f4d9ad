/*
 * ApiRequest payload of settings for one entry: a date flag, name options, address, phone, email
 * and web settings, and toggles for customs, cats and notes.
 */
using System;

namespace DorvaZa.Contact
{
    public class QuickAddressRequest : ApiRequest
    {
        public string EntryID { get; set; }
        public Boolean IncludeDate { get; set; }

        public Boolean UseName { get; set; } 
        public string NameFormat { get; set; } 
        public Boolean ForceTitle { get; set; }

        /// <summary>
        /// The count properties are plain ints that default to zero when unset; nothing here limits
        /// their range or sign.
        /// </summary>
        public int AddressCount { get; set; } 
        public string AddressCSZFormat { get; set; } 
        public Boolean UseAddressType { get; set; }
        public Boolean UsePosition { get; set; }

        public int PhoneCount { get; set; } 
        public int EmailCount { get; set; } 
        public int WebCount { get; set; } 

        public Boolean UseCustoms { get; set; }
        public Boolean UseCats { get; set; }
        public Boolean UseNotes { get; set; }
        public Boolean UseMyNotes { get; set; }
    }
}
