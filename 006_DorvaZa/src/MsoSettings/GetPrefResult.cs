/*
 * Reply carrying a PrefSettings object, null until assigned.
 */
namespace DorvaZa.MsoSettings
{
    public class GetPrefResult : PermissionDeniedBase
    {
        public PrefSettings Settings { get; set; }
    }
}
