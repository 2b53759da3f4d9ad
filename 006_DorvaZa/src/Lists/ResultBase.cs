/*
 * Abstract base that adds ListID to PermissionDeniedBase for the list results.
 */
namespace DorvaZa.Lists
{
    public abstract class ResultBase : PermissionDeniedBase
    {
		public string ListID { get; set; }

        protected ResultBase()
		{
		}
	}
}
