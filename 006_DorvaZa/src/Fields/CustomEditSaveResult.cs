/*
 * Reports a custom-field save: either a permission failure, or the field ID with one Updated flag
 * for each Save flag in CustomEditSaveRequest.
 */
namespace DorvaZa.Fields
{
    public class CustomEditSaveResult
    {
        // Failure case: No permission.
        public bool PermissionDenied { get; set; }

        // Success case: Fields.Field_CatID.
        public string FieldID { get; set; }

        // Success case:
        public bool UpdatedFieldName { get; set; }
        public bool UpdatedInactive { get; set; }
        public bool UpdatedTextFormat { get; set; }
        public bool UpdatedDropdowns { get; set; }
        public bool UpdatedAccessLevel { get; set; }
        public bool UpdatedAccessUserLinks { get; set; }
    }
}
