namespace DorvaZa.Enums
{
	/// <summary>
	/// Return code of a client's DoAction: 0 when the call succeeded.
	/// </summary>
	public enum eErr
	{
		eOK = 0,
	}
}
