/*
 * Reports session and account state, including a pending shutoff with its UTC date and whether the
 * user should be alerted about it.
 */
using System;
namespace DorvaZa.Session
{
	public partial class AccountStatusResult: PermissionDeniedBase
	{
		/// <summary>
		/// True if Session is valid.
		/// </summary>
		public bool IsValidSession { get; set; }
		public bool IsAccountInactive { get; set; }
		public bool IsShutoffPending { get; set; }
		public DateTime ShutoffUtcDate { get; set; }
		public bool AlertUserOfShutoffPending { get; set; }

		public AccountStatusResult()
		{
		}
	}
}
