/*
 * Per-user rights entry: a user ID and view, delete, edit and set-rights flags, all false by
 * default.
 */
using System;

namespace DorvaZa.ECampaignGroup
{
    public class RightsItem
    {
        public string UserID { get; set; }
        public Boolean CanView { get; set; }
        public Boolean CanDelete { get; set; }
        public Boolean CanEdit { get; set; }
        public Boolean CanSetRights { get; set; }
    }
}
