/*
 * Echoes back DaysBack and returns one DeletedItem entry for each deleted list.
 */
using System.Collections.Generic;

namespace DorvaZa.Lists
{
	public class DeletedItemsResult : PermissionDeniedBase
	{
		public int DaysBack { get; set; }
		public List<DeletedItem> Lists { get; set; }

		public DeletedItemsResult()
		{
		}
	}
}
