/*
 * Creates a public folder with only a name.
 */
namespace DorvaZa.Folder
{
    public class PublicCreateRequest : ApiRequest
    {
        public string Name { get; set; } = string.Empty;
    }
}
