/*
 * Takes all its members from ResultBaseEditGet, as PublicEditGetResult does.
 */
namespace DorvaZa.Lists
{
	public class MyListEditGetResult : ResultBaseEditGet
	{
		public MyListEditGetResult()
		{
		}
	}
}
