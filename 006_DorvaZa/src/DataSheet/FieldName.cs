/*
 * Pairs a field ID with a Name string.
 */
namespace DorvaZa.DataSheet
{
    public class FieldName
    {
        public string FieldID { get; set; }
        public string Name { get; set; }
    }
}
