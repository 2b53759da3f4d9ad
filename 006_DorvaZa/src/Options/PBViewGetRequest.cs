/*
 * Asks for one UserID's phone book view settings, or the defaults only.
 */
using System;
namespace DorvaZa.Options
{
	public partial class PBViewGetRequest : ApiRequest
	{
		public String UserID { get; set; }
        public Boolean GetDefaultOnly { get; set; }
        public PBViewGetRequest()
		{
		}
	}
}
