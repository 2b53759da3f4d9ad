/*
 * Echoes back the ImportID and gives the outcome in IsSaved.
 */
using DorvaZa.Settings;

namespace DorvaZa.ImportFormat
{
    public class DeleteResult : PermissionDeniedBase
    {
		public string ImportID { get; set; }
		public bool IsSaved { get; set; }

		public DeleteResult()
		{
		}
	}
}
