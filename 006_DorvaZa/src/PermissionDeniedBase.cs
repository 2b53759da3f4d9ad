namespace DorvaZa
{
    /// <summary>
    /// Common failure flags for results; callers should check these before reading any payload
    /// fields.
    /// </summary>
    public abstract class PermissionDeniedBase
    {
        public bool PermissionDenied { get; set; }
        // We return this to avoid price enumeration attacks (guessing IDs to match user info).
        public bool NotFound { get; set; }
        /// <summary>
        /// Separate from NotFound so a repeated delete can be told apart from an unknown ID.
        /// </summary>
        public bool AlreadyDeleted { get; set; }
        public string ErrorMessage { get; set; }
    }
}
