/*
 * Adds nothing to SearchResultBase.
 */
namespace DorvaZa.PBSearchSQL
{
    public class SearchLastNameLikeResult : SearchResultBase
    {
		public SearchLastNameLikeResult() { }
	}
}
