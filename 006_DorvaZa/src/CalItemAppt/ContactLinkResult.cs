namespace DorvaZa.CalItemAppt
{
    public class ContactLinkResult : PermissionDeniedBase
    {
        /// <summary>
        /// Echoes the appointment and contact that were linked.
        /// </summary>
        public string ApptID { get; set; }
        public string EntryID { get; set; }
        public bool IsSaved { get; set; }
        //ignore this from outlode plugin which sets it for special notes emails
        public bool IsAlreadyDone { get; set; }
    }
}
