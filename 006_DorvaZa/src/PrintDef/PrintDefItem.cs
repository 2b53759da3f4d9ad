/*
 * One print definition. It holds an id, an owner, an int type, category and format names, a
 * Settings string whose layout this class does not define, and a deleted flag.
 */
namespace DorvaZa.PrintDef
{
    public partial class PrintDefItem
    {
        public string PrintID { get; set; }
        public string OwnerUid { get; set; }
        public int PrintType { get; set; }
        public string CategoryName { get; set; }
        public string FormatName { get; set; }
        public string Settings { get; set; }
        public bool IsDeleted { get; set; }
    }
}
