/*
 * ApiRequest payload naming an entry with two PhoneItem pairs, From/To and SelectFrom/SelectTo,
 * all null until assigned.
 */
namespace DorvaZa.Contact
{
    public class ChangePhoneRequest : ApiRequest
    {
        public string EntryID { get; set; }
        public PhoneItem FromItem { get; set; }
        public PhoneItem ToItem { get; set; }
        public PhoneItem SelectFromItem { get; set; }
        public PhoneItem SelectToItem { get; set; }
    }
}
