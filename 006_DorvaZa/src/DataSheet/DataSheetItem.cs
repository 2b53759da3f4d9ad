/*
 * Data sheet row holding record, entry, user and field IDs with a DataValue string.
 */
namespace DorvaZa.DataSheet
{
    public class DataSheetItem
    {
        public string RecordID { get; set; }
        public string EntryID { get; set; }
        public string UserID { get; set; }
        public string FieldID { get; set; }
        public string DataValue { get; set; }
    }
}
