/*
 * Database status result: five generic string items alongside the shared permission, not-found,
 * deleted and error fields.
 */
namespace DorvaZa.Session
{
    public class DbStatusResult : PermissionDeniedBase
    {
        public string Item1 { get; set; }
        public string Item2 { get; set; }
        public string Item3 { get; set; }
        public string Item4 { get; set; }
        public string Item5 { get; set; }
    }
}
