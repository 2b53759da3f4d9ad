/*
 * Light website row with ID, name and hidden flag only.
 */
namespace DorvaZa.EWebsite
{
    public class ListItem
    {
        public string WebsiteID { get; set; } = string.Empty;
        public string Name { get; set; } = string.Empty;
        public bool IsHidden { get; set; }
    }
}
