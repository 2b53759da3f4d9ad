/*
 * Returns four PBRights sets, from ReadonlyRights to MaxRights, together with a PBRightsText of
 * description strings for the rights.
 */
namespace DorvaZa.Rights
{
	public class GetLevelsResult: PermissionDeniedBase
	{
		public PBRights ReadonlyRights { get; set; }
		public PBRights StandardRights { get; set; }
		public PBRights PowerRights { get; set; }
		public PBRights MaxRights { get; set; }
		public PBRightsText Descriptions { get; set; }
		public GetLevelsResult()
		{
		}
	}
}
