/*
 * Creates a personal folder with a name for the given user ID.
 */
namespace DorvaZa.Folder
{
    public class MyFolderCreateRequest : ApiRequest
    {
        public string Name { get; set; } = string.Empty;

        public string UserID { get; set; } = string.Empty;
    }
}
