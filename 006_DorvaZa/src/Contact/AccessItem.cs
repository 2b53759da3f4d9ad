/*
 * Five access flags for a contact, all false on construction; nothing here ties them to one
 * another.
 */
namespace DorvaZa.Contact
{
	public class AccessItem
	{
		public bool IsOwnerOnly { get; set; } = false;
		public bool IsOwnerAndProxies { get; set; } = false;
		public bool IsPublic { get; set; } = false;
		public bool IsPublicReadOnly { get; set; } = false;
		public bool IsPublicInfoReadOnly { get; set; } = false;
	} // AccessItem
}
