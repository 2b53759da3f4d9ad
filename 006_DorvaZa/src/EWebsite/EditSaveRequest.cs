/*
 * Website edits sent for saving. They carry the same text, address, notification and time zone
 * fields that the edit get returned. OwnerUid, the time zone list and the length caps are left
 * out.
 */
using System.Collections.Generic;

namespace DorvaZa.EWebsite
{
    public class EditSaveRequest : ApiRequest
    {
        public bool IsNewWebsite { get; set; }

        public string WebsiteID { get; set; } = string.Empty;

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
        /// NotifyOwner and NotifyUsers are null unless set, and each NotifyUsers entry carries its
        /// own Notify flags.
        /// </summary>
        public NotifyItem NotifyOwner { get; set; }
        public List<NotifyUser> NotifyUsers { get; set; }

        /// <summary>
        /// A single ID of the same kind listed in the edit get reply's TimeZones.
        /// </summary>
        public string TimeZoneID { get; set; } = string.Empty;
    }
}
