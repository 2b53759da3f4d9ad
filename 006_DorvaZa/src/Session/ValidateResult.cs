namespace DorvaZa.Session
{
	/// <summary>
	/// * If successful. IsValid = true.
	/// </summary>
	public partial class ValidateResult: PermissionDeniedBase
	{

		/// <summary>
		/// IsValid is set to true only when the validation succeeds.
		/// </summary>
		public bool IsValid { get; set; }
		public ValidateResult()
		{
		}
	}
}
