namespace DorvaZa.ListItems
{
    /// <summary>
    /// Identifies a saved selection by user and list type.
    /// </summary>
    public class ListKey
    {
        public string UserID { get; set; }
        public ListType_Enum ListType { get; set; }

        // This must match the enum from Fields.cs ListType_Enum.
        // But it is hard coded here because this DLL does not compile the QUAVABEX project code.
        public enum ListType_Enum
        {
            AccMenuEnvelopeContactNames,
            AccMenuEnvelopeEndorsements,
            AccMenuEnvelopeNotations,
            AccMenuFormSalesmanNames,
            AccMenuLabelContactNames,
            AccMenuLetterClosingNames,
            AccMenuLetterClosingPositions,
            AccMenuLetterClosings,
            AccMenuLetterContactNames,
            AccMenuLetterSalutations,
            AccMenuReportContactNames,
            CustomMergeFields,
            EmailPreview,
            EmailSendSingle,
            ExportCustomFields,
            ReturnAddress,
            SearchCriteria,
            SRColumns,
            SRSeparators,
        }
    }
}
