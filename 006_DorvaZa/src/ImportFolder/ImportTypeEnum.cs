namespace DorvaZa.ImportFolder
{
    /// <summary>
    /// The import types of GetListRequest.ImportType: 0 is phone book (contact) data.
    /// </summary>
    public enum ImportTypeEnum
    {
        ePBData = 0,
    }
}
