/*
 * Carries a user's envelope settings between client and server: a get request names the user by
 * UserID and receives the settings, and a save request sends them back. Each result extends
 * PermissionDeniedBase and repeats the UserID.
 */
namespace DorvaZa.AccMenu
{
    public class EnvelopeGetSettingsRequest : ApiRequest
    {
        public string UserID { get; set; }
        public bool IsQuick { get; set; }
    }

    public class EnvelopeGetSettingsResult : PermissionDeniedBase
    {
        public string UserID { get; set; }
        public EnvelopeSettings Settings { get; set; }
    }

    public class EnvelopeSaveSettingsRequest : ApiRequest
    {
        public string UserID { get; set; }
        public EnvelopeSettings Settings { get; set; }
    }

    public class EnvelopeSaveSettingsResult : PermissionDeniedBase 
    {
        public string UserID { get; set; }
        public bool IsSaved { get; set; }    
    }
}
