/*
 * Header values as a list of strings, null until assigned.
 */
using System.Collections.Generic;

namespace DorvaZa.ContactExport
{
	public class GetHeaderResult : PermissionDeniedBase
	{
		public List<string> Values { get; set; } = null!;
	} // GetHeaderResult
}
