/*
 * Returns the UserListItem list with the GetActiveOnly flag, plus the UseOAMobile setting and
 * OAMobileUrl.
 */
using System;
using System.Collections.Generic;
namespace DorvaZa.Rights
{
	public partial class GetUserListResult: PermissionDeniedBase
	{
		public bool UseOAMobile { get; set; }
		public String OAMobileUrl { get; set; }
		public bool GetActiveOnly { get; set; }
		public List<UserListItem> Users { get; set; }
		public GetUserListResult()
		{
		}
	}
}
