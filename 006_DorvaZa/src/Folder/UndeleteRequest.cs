/*
 * Names a folder to undelete and carries an IncludeLists flag.
 */
namespace DorvaZa.Folder
{
    public class UndeleteRequest : ApiRequest
    {
        public string FolderID { get; set; } = string.Empty;
        public bool IncludeLists { get; set; }
    }
}
