/*
 * Result echoing the updated appointment ID and whether the update saved.
 */
namespace DorvaZa.CalItemAppt
{
    public class UpdateResult : PermissionDeniedBase
    {
        public string ApptID { get; set; }
        public bool IsSaved { get; set; }
    }
}
