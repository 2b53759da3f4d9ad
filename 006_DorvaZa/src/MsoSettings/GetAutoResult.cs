/*
 * Reply carrying an AutoSettings object, null until assigned.
 */
namespace DorvaZa.MsoSettings
{
    public class GetAutoResult : PermissionDeniedBase
    {
        public AutoSettings Settings { get; set; }
    }
}
