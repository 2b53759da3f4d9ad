/*
 * Carries the client and MSO versions, the profile name and the computer id, plus CheckComputerID
 * and CheckMSOProfileName flags for the last two.
 */
using System;

namespace DorvaZa.MsoSync
{
    public class PostLoginValidationRequest : ApiRequest
    {
        public String ClientVersion { get; set; }
        public String MSOVersion { get; set; }
        public String MSOProfileName { get; set; }
        public String ComputerID { get; set; }

        public Boolean CheckComputerID { get; set; }
        public Boolean CheckMSOProfileName { get; set; }
    }
}
