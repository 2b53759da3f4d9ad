/*
 * Names a folder to delete and carries a TestForRightsOnly flag alongside it.
 */
namespace DorvaZa.Folder
{
    public class DeleteRequest : ApiRequest
    {
        public string FolderID { get; set; } = string.Empty;
        public bool TestForRightsOnly { get; set; }
    }
}
