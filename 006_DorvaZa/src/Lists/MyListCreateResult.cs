/*
 * Adds nothing to ResultBase, so it carries ListID and the inherited members.
 */
namespace DorvaZa.Lists
{
	public class MyListCreateResult : ResultBase
	{
		public MyListCreateResult()
		{
		}
	}
}
