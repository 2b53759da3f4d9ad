namespace DorvaZa.Fields
{
    /// <summary>
    /// Standard field save result; FieldIsNotEditable reports a refusal separate from permissions.
    /// </summary>
    public class StandardEditSaveResult
    {
        // Failure case: No permission.
        public bool PermissionDenied { get; set; }

        // Success case: Fields.Field_CatID.
        public string FieldID { get; set; }
        public bool FieldIsNotEditable { get; set; }

        // Success case:
        public bool UpdatedDefaultValue { get; set; }
        public bool UpdatedTextFormat { get; set; }
        public bool UpdatedDropdowns { get; set; }
    }
}
