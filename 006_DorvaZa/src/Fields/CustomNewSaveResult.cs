namespace DorvaZa.Fields
{
    /// <summary>
    /// New custom field result; FieldID is set only on success.
    /// </summary>
    public class CustomNewSaveResult
    {
        // Failure case: No permission.
        public bool PermissionDenied { get; set; }

        // Success case: Fields.Field_CatID.
        public string FieldID { get; set; }
    }
}
