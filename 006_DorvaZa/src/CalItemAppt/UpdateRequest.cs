namespace DorvaZa.CalItemAppt
{
    public class UpdateRequest : ApiRequest
    {
        //appt must be in calledby data
        public string ApptID { get; set; }
        /// <summary>
        /// Status applies only when SetStatus is true.
        /// </summary>
        public bool SetStatus { get; set; }
        public int Status { get; set; }//0 busy, 1 free, 2 tenative
    }
}
