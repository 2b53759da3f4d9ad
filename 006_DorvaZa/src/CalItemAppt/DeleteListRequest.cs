using System.Collections.Generic;

namespace DorvaZa.CalItemAppt
{
    /// <summary>
    /// Deletes each listed appointment by its own id only.
    /// </summary>
    public class DeleteListRequest : ApiRequest
    {
        //when this is sent from a calendar in outlook, it does not set the repeatid
        //so don't use it for this call
        public List<string> ApptIDs { get; set; }
    }
}
