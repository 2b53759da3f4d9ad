/*
 * Names one print definition by PrintID to fetch.
 */
using System;
namespace DorvaZa.PrintDef
{
	public partial class GetItemRequest : ApiRequest
	{
		public String PrintID { get; set; }
	}
}
