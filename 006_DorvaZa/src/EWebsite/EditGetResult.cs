/*
 * Edit form data for a website. It gives a new flag, the ID and owner, the display texts, the
 * postal address, and the privacy policy and about-us text. It also carries notification settings
 * for the owner and for other users, and the chosen time zone with the list to pick from. Each
 * text field has its own max length.
 */
using System.Collections.Generic;

namespace DorvaZa.EWebsite
{
    public class EditGetResult : PermissionDeniedBase
    {
		public bool IsNewWebsite { get; set; }
		public string WebsiteID { get; set; } = string.Empty;
		public string OwnerUid { get; set; } = string.Empty;

		public string Name { get; set; } = string.Empty;
		public string Header { get; set; } = string.Empty;
		public string Subheader1 { get; set; } = string.Empty;
		public string Subheader2 { get; set; } = string.Empty;
		public string Company { get; set; } = string.Empty;
		public string WebsiteUrl { get; set; } = string.Empty;

		public string Street1 { get; set; } = string.Empty;
		public string Street2 { get; set; } = string.Empty;
		public string City { get; set; } = string.Empty;
		public string State { get; set; } = string.Empty;
		public string Zip { get; set; } = string.Empty;
		public string Country { get; set; } = string.Empty;

		public string PrivacyPolicy { get; set; } = string.Empty;
		public string AboutUs { get; set; } = string.Empty;

		/// <summary>
		/// NotifyOwner, NotifyUsers and TimeZones have no initializer, so each is null unless
		/// filled.
		/// </summary>
		public NotifyItem NotifyOwner { get; set; }
		public List<NotifyUser> NotifyUsers { get; set; }

		public string TimeZoneID { get; set; } = string.Empty;
		public List<TimeZoneItem> TimeZones { get; set; }

		/// <summary>
		/// Each ...Max pairs with the same-named text field above: NameMax caps Name, and so on
		/// down to AboutUsMax for AboutUs.
		/// </summary>
		public int NameMax { get; set; }
        public int HeaderMax { get; set; }
        public int Subheader1Max { get; set; }
        public int Subheader2Max { get; set; }
        public int CompanyMax { get; set; }
        public int WebsiteUrlMax { get; set; }
        public int Street1Max { get; set; }
        public int Street2Max { get; set; }
        public int CityMax { get; set; }
        public int StateMax { get; set; }
        public int ZipMax { get; set; }
        public int CountryMax { get; set; }
        public int PrivacyPolicyMax { get; set; }
        public int AboutUsMax { get; set; }
    }
}
