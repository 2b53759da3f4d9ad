/*
 * Request listing the IDs of the tasks to delete in one call.
 */
using System.Collections.Generic;

namespace DorvaZa.CalItemTask
{
    public class DeleteListRequest : ApiRequest
    {
        public List<string> TaskIDs { get; set; }
    }
}
