/*
 * Adds nothing to SearchResultBase.
 */
namespace DorvaZa.PBSearchSQL
{
    public class SearchByCriteriaResult : SearchResultBase
    {
		public SearchByCriteriaResult() { }
	}
}
