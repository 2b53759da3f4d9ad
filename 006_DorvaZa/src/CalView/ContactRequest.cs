/*
 * Request for one contact's calendar data for the user in AssignedToUid. The Get flags name the
 * parts asked for: the contact, its appointments and tasks, and per-item deleted, assigned-by-me,
 * link and reminder details, plus all repeat instances. The Check flags ask for contact-access and
 * proxy checks.
 */
using System;

namespace DorvaZa.CalView
{
    public class ContactRequest : ApiRequest
    {
        public string ContactID { get; set; }
        public string AssignedToUid { get; set; }
        public DateTime TodayDate { get; set; } //0 for server to use it's today, else users for tests        
        public bool GetContact { get; set; }
        public bool GetAppts { get; set; }
        public bool GetTasks { get; set; }
        //returns active and deleted items
        public bool GetItemIsDeleted { get; set; }
        public bool GetItemAssignedByMe { get; set; }
        public bool GetItemContactLinks { get; set; }
        public bool GetItemCatLinks { get; set; }
        public bool GetItemReminders { get; set; }
        public bool GetAllRepeatInstances { get; set; }
        public bool CheckContactAccess { get; set; }
        public bool CheckProxyToAssignedToUid { get; set; }
    }
}
