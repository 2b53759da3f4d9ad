namespace DorvaZa
{
    /// <summary>
    /// Return code of a client's DoAction: None (0) when the call succeeded.
    /// </summary>
    public enum ErrorResult
    {
        None = 0,
    }
}
