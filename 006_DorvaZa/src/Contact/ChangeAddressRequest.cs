/*
 * ApiRequest payload naming an entry with two AddressItem pairs, From/To and SelectFrom/SelectTo,
 * each null until assigned.
 */
namespace DorvaZa.Contact
{
    public class ChangeAddressRequest : ApiRequest
    {
        public string EntryID { get; set; }
        public AddressItem FromItem { get; set; }
        public AddressItem ToItem { get; set; }
        public AddressItem SelectFromItem { get; set; }
        public AddressItem SelectToItem { get; set; }
    }
}
