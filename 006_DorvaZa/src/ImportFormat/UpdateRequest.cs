/*
 * Saves an import format: a name, a file type code, a header-skip flag and the field IDs. FieldIDs
 * starts as an empty list, so it is not null by default.
 */
using System.Collections.Generic;

namespace DorvaZa.ImportFormat
{
    public class UpdateRequest : ApiRequest
    {
        public string ImportID { get; set; } = string.Empty;
        public string FormatName { get; set; } = string.Empty;
        public int FileType { get; set; }
        public bool SkipHeader { get; set; }
        public List<string> FieldIDs { get; set; } = new List<string>();
    }
}
