/*
 * ApiRequest payload naming a source entry by CopyEntryID, an AddToMyPB flag, name, company and
 * notes strings, and Boolean copy flags.
 */
using System;

namespace DorvaZa.Contact
{
    public class CopyContactRequest : ApiRequest
    {
        public string CopyEntryID { get; set; }

        public Boolean AddToMyPB { get; set; }

        public string Title { get; set; }
        public string FirstName { get; set; }
        public string MiddleName { get; set; }
        public string LastName { get; set; }
        public string PostName { get; set; }
        public string Company { get; set; }
        public string Notes { get; set; }

        /// <summary>
        /// Each Copy flag is a separate Boolean defaulting to false, so every flag wanted must be
        /// set on its own; none implies another.
        /// </summary>
        public Boolean CopyAddress { get; set; }
        public Boolean CopyPhone { get; set; }
        public Boolean CopyEmail { get; set; }
        public Boolean CopyWeb { get; set; }
        public Boolean CopyCustom { get; set; }

        public Boolean CopyFolders { get; set; }
        public Boolean CopyCats { get; set; }
     }
}
