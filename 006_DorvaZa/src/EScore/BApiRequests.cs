/*
 * Declares the request and result shapes the API exchanges for scores, outbox groups, sending and
 * merging email, contact search, setup, merge documents, editor tokens, campaigns and campaign
 * groups, and holds no logic of its own. Every class named as a request derives from ApiRequest
 * and every result from PermissionDeniedBase. Most requests have a result of matching name in the
 * same namespace, and many results echo the request's identifiers back. Reference members,
 * including every List, have no initializer and stay null until set, while ints start at 0 and
 * bools at false. Short names such as ConsoleItem, GetConsoleRequest, DeleteRequest and RightsItem
 * are declared again in other namespaces as separate, unrelated types.
 */
namespace DorvaZa.EScore {
    /// <summary>
    /// Both fields reappear by name on GetSummaryResult, so a caller can match a result to the
    /// request that produced it.
    /// </summary>
    public class GetSummaryRequest : ApiRequest {
        public string WebsiteID { get; set; }
        public bool GetTotalOnly { get; set; }
    }
    /// <summary>
    /// Holds one int counter per delivery or engagement outcome beside the campaign's ID and name,
    /// all starting at 0. ScoreType is a plain int with no enum tying it to named values. No
    /// request type of matching name is declared alongside it.
    /// </summary>
    public class GetCampaignResult : PermissionDeniedBase {
        public string CampaignID { get; set; }
        public bool IsCampaignGroup { get; set; }
        public int ScoreType { get; set; }
        public string CampaignName { get; set; }
        /// <summary>
        /// The counters are independent ints and nothing here links them, so SendSuccess plus
        /// Failed, for example, is not forced to equal any total.
        /// </summary>
        public int SendSuccess { get; set; }
        public int Failed { get; set; }
        public int Bounced { get; set; }
        public int BadAddress { get; set; }
        public int Opened { get; set; }
        public int ReferredFriend { get; set; }
        public int ForwardedToFriend { get; set; }
        public int ReferFriendLinkClicked { get; set; }
        public int SocialMediaLinkClicked { get; set; }
        public int ForwardToFriendLinkClicked { get; set; }
        public int CompanyWebsiteLinkClicked { get; set; }
        public int MarketingWebsiteLinkClicked { get; set; }
        public int ViewInBrowserLinkClicked { get; set; }
        public int UserLinkClicked { get; set; }
        public int Unsubscribed { get; set; }
        public int ReportedSpam { get; set; }
    }
    /// <summary>
    /// One month's slice of the three totals that GetSummaryResult also carries at top level,
    /// tagged with a WebsiteID and a MonthDate. It has no base type, so it carries none of
    /// PermissionDeniedBase's members.
    /// </summary>
    public class SummaryMonthItem {
        public string WebsiteID { get; set; }
        /// <summary>
        /// Being a System.DateTime, MonthDate cannot be null; an item built without setting it
        /// holds DateTime.MinValue.
        /// </summary>
        public System.DateTime MonthDate { get; set; }
        public int TotalPositiveResponse { get; set; }
        public int TotalOpenEmail { get; set; }
        public int TotalReferral { get; set; }
    }
    /// <summary>
    /// Echoes WebsiteID and GetTotalOnly from GetSummaryRequest. The totals default to 0 whether or
    /// not anything was loaded, so ScoresLoaded is the field that separates "no scores" from
    /// "scores of zero".
    /// </summary>
    public class GetSummaryResult : PermissionDeniedBase {
        public string WebsiteID { get; set; }
        public bool GetTotalOnly { get; set; }
        public bool ScoresLoaded { get; set; }
        public int TotalPositiveResponse { get; set; }
        public int TotalOpenEmail { get; set; }
        public int TotalReferral { get; set; }
        /// <summary>
        /// No initializer, so Months is null rather than empty until the producer assigns a list;
        /// readers must check for null before iterating.
        /// </summary>
        public System.Collections.Generic.List<SummaryMonthItem> Months { get; set; }
    }
}
namespace DorvaZa.EOutboxGroup {
    /// <summary>
    /// One row for an outbox group and its campaign, built from timestamps, state flags and three
    /// counters. It is a different type from the ConsoleItem classes in EEmailMergeDoc and
    /// ECampaign despite the shared name.
    /// </summary>
    public class ConsoleItem {
        public string OutboxGroupID { get; set; }
        public string CampaignID { get; set; }
        public string CampaignName { get; set; }
        public bool IsDeletedCampaign { get; set; }
        public string Status { get; set; }
        public System.DateTime CreateUTCDate { get; set; }
        /// <summary>
        /// From ReadyUTCDate on, each DateTime sits beside a bool. DateTime is a value type and
        /// cannot be null, so an unset date holds DateTime.MinValue and only the paired flag tells
        /// it apart from a real value.
        /// </summary>
        public bool IsReadyUTCDateValid { get; set; }
        public System.DateTime ReadyUTCDate { get; set; }
        public bool IsSendStartUTCDateValid { get; set; }
        public System.DateTime SendStartUTCDate { get; set; }
        public bool IsSendRefreshUTCDateValid { get; set; }
        public System.DateTime SendRefreshUTCDate { get; set; }
        public bool IsSendCompleteUTCDateValid { get; set; }
        public System.DateTime SendCompleteUTCDate { get; set; }
        /// <summary>
        /// AbortUTCDate has no Is...Valid partner of its own; IsAborted is the flag that sits
        /// beside it.
        /// </summary>
        public bool IsAborted { get; set; }
        public System.DateTime AbortUTCDate { get; set; }
        /// <summary>
        /// IsSendComplete is a separate field from IsSendCompleteUTCDateValid, and nothing here
        /// keeps the two in step, so each must be set on its own.
        /// </summary>
        public bool IsSendComplete { get; set; }
        public bool IsAddingToOutbox { get; set; }
        /// <summary>
        /// Three independent counters defaulting to 0. A row with CountOutbox 10, CountSent 7 and
        /// CountFailed 1 is representable, and the shape neither requires nor derives any relation
        /// among them.
        /// </summary>
        public int CountOutbox { get; set; }
        public int CountSent { get; set; }
        public int CountFailed { get; set; }
    }
    /// <summary>
    /// Declares no members of its own; anything it carries comes from ApiRequest.
    /// </summary>
    public class GetConsoleRequest : ApiRequest { }
    public class GetConsoleResult : PermissionDeniedBase {
        /// <summary>
        /// Null until assigned, so an empty console and an unfilled result differ only in whether
        /// this list exists.
        /// </summary>
        public System.Collections.Generic.List<ConsoleItem> OutboxGroups { get; set; }
    }
}
namespace DorvaZa.EmailService {
    /// <summary>
    /// Names a verified-email record and a website. The result echoes both IDs and adds
    /// VerifySentID and the recipient's address, name and user ID.
    /// </summary>
    public class SendVerificationEmailRequest : ApiRequest {
        public string VerifiedEmailID { get; set; }
        public string WebsiteID { get; set; }
    }
    public class SendVerificationEmailResult : PermissionDeniedBase {
        public string VerifiedEmailID { get; set; }
        public string WebsiteID { get; set; }
        public string VerifySentID { get; set; }
        public string SentToAddress { get; set; }
        public string SentToName { get; set; }
        public string SentToUserID { get; set; }
        /// <summary>
        /// A plain int with no enum here, so its meaning rests on the code that sets it.
        /// </summary>
        public int VerifyStatus { get; set; }
    }
    /// <summary>
    /// Carries the same UseDocID, DocID and DocArchiveID trio that MergePreviewEmailRequest
    /// carries, plus an EntryID. SendType is an untyped int, and UseDocID is false unless set.
    /// </summary>
    public class SendSingleEmailRequest : ApiRequest {
        public string EntryID { get; set; }
        public int SendType { get; set; }
        public bool UseDocID { get; set; }
        public string DocID { get; set; }
        public string DocArchiveID { get; set; }
        public string VerifiedEmailID { get; set; }
        public string WebsiteID { get; set; }
    }
    public class SendSingleEmailResult : PermissionDeniedBase {
        public string SentEmailID { get; set; }
        public string SentToName { get; set; }
        public string SentToAddress { get; set; }
        public string DocName { get; set; }
        public string Subject { get; set; }
        /// <summary>
        /// SendResult is an untyped int; SendError is a separate string that stays null unless the
        /// producer fills it.
        /// </summary>
        public int SendResult { get; set; }
        public string SendError { get; set; }
    }
    /// <summary>
    /// Identifies a sent email only by SentEmailID, the same field name that SendSingleEmailResult
    /// returns, so that value can be passed straight in here.
    /// </summary>
    public class MergeSentEmailRequest : ApiRequest {
        public string SentEmailID { get; set; }
    }
    /// <summary>
    /// Pairs each optional ID with its own bool: UseDocID with DocID and DocArchiveID, UseEntryID
    /// with EntryID. Both bools default to false.
    /// </summary>
    public class MergePreviewEmailRequest : ApiRequest {
        public bool UseDocID { get; set; }
        public string DocID { get; set; }
        public string DocArchiveID { get; set; }
        public bool UseEntryID { get; set; }
        public string EntryID { get; set; }
        public string WebsiteID { get; set; }
        public string VerifiedEmailID { get; set; }
    }
    public class MergeSentEmailResult : PermissionDeniedBase {
        public string DocName { get; set; }
        public string Subject { get; set; }
        public bool IsBodyHtml { get; set; }
        public string Body { get; set; }
        public string SentToName { get; set; }
        public string SentToAddress { get; set; }
    }
    /// <summary>
    /// Declares the same six members as MergeSentEmailResult but is a distinct class, so a value of
    /// one cannot be assigned to the other without copying fields.
    /// </summary>
    public class MergePreviewEmailResult : PermissionDeniedBase {
        public string DocName { get; set; }
        public string Subject { get; set; }
        public bool IsBodyHtml { get; set; }
        public string Body { get; set; }
        public string SentToName { get; set; }
        public string SentToAddress { get; set; }
    }
    /// <summary>
    /// Resume, abort and send requests each name a single OutboxGroupID. Resume and send also carry
    /// SendSynchronous, which is false unless the caller sets it.
    /// </summary>
    public class OutboxGroupResumeRequest : ApiRequest {
        public string OutboxGroupID { get; set; }
        public bool SendSynchronous { get; set; }
    }
    public class OutboxGroupAbortRequest : ApiRequest {
        public string OutboxGroupID { get; set; }
    }
    public class OutboxGroupResumeResult : PermissionDeniedBase {
        public string OutboxGroupID { get; set; }
    }
    /// <summary>
    /// Targets the outbox group named by OutboxGroupID. CustomerStatus is an untyped int, and
    /// AllowResend and CloseOutbox are false unless set.
    /// </summary>
    public class OutboxGroupAddRequest : ApiRequest {
        public string OutboxGroupID { get; set; }
        public int CustomerStatus { get; set; }
        public bool AllowResend { get; set; }
        /// <summary>
        /// EntryIDCount is its own int and is not derived from EntryIDs, which is null until
        /// assigned, so whoever fills the request sets both.
        /// </summary>
        public int EntryIDCount { get; set; }
        public System.Collections.Generic.List<string> EntryIDs { get; set; }
        public bool CloseOutbox { get; set; }
    }
    public class OutboxGroupAbortResult : PermissionDeniedBase {
        public string OutboxGroupID { get; set; }
    }
    /// <summary>
    /// Takes only a CampaignID. OutboxGroupNewResult echoes it and adds an OutboxGroupID, the same
    /// field name the add, resume, send and abort requests carry.
    /// </summary>
    public class OutboxGroupNewRequest : ApiRequest {
        public string CampaignID { get; set; }
    }
    /// <summary>
    /// Reports an add as separate per-reason counters plus an Aborted flag and AbortMessage. A
    /// result with AddedCount 40, DuplicateCount 3 and NoEmailAddressCount 2 fixes no total, and
    /// nothing here makes the counters sum to the request's EntryIDCount.
    /// </summary>
    public class OutboxGroupAddResult : PermissionDeniedBase {
        public string OutboxGroupID { get; set; }
        public bool Aborted { get; set; }
        public string AbortMessage { get; set; }
        public int AddedCount { get; set; }
        public int AlreadySentCount { get; set; }
        public int DuplicateCount { get; set; }
        public int UnsubscribeCount { get; set; }
        public int RemovedCustomerCount { get; set; }
        public int RemovedNonCustomerCount { get; set; }
        public int BadEmailAddressCount { get; set; }
        public int NoEmailAddressCount { get; set; }
    }
    public class OutboxGroupSendRequest : ApiRequest {
        public string OutboxGroupID { get; set; }
        public bool SendSynchronous { get; set; }
    }
    public class GetWebsitePageUrlRequest : ApiRequest {
        public string WebsiteID { get; set; }
        /// <summary>
        /// Declared as an int, not a string, so pages are chosen by number, with no enum naming the
        /// values.
        /// </summary>
        public int PageName { get; set; }
    }
    public class OutboxGroupNewResult : PermissionDeniedBase {
        public string CampaignID { get; set; }
        public string OutboxGroupID { get; set; }
    }
    public class OutboxGroupSendResult : PermissionDeniedBase {
        public string OutboxGroupID { get; set; }
    }
    public class GetWebsitePageUrlResult : PermissionDeniedBase {
        public string WebsiteID { get; set; }
        public string PageUrl { get; set; }
    }
}
namespace DorvaZa.EmailMarketing {
    /// <summary>
    /// Carries a List of ContactSearchItem criteria, which keeps items in the order sent, for one
    /// website. SearchItems is null until set, and RemoveWebsiteUnsubscribes defaults to false.
    /// </summary>
    public class ContactSearchRequest : ApiRequest {
        public System.Collections.Generic.List<ContactSearchItem> SearchItems { get; set; }
        public string WebsiteID { get; set; }
        public bool RemoveWebsiteUnsubscribes { get; set; }
    }
    /// <summary>
    /// Each item pairs SearchID and SearchID2 with a SearchType, an IsRemove flag and its own
    /// ContactIDs list. The enum is nested, so code outside this class names it
    /// ContactSearchItem.SearchType_Enum.
    /// </summary>
    public class ContactSearchItem {
        public string SearchID { get; set; }
        public string SearchID2 { get; set; }
        public SearchType_Enum SearchType { get; set; }
        /// <summary>
        /// No values are assigned, so members number from 0 in declaration order: Folder is 0,
        /// MarketingWebsite is 5 and SentEmailCampaignGroup is 6. An unset SearchType is therefore
        /// Folder, and inserting a member mid-list renumbers every later one.
        /// </summary>
        public enum SearchType_Enum {
            Folder,
            Category,
            MailingList,
            ContactList,
            SentEmailCampaign,
            MarketingWebsite,
            SentEmailCampaignGroup
        }
        public bool IsRemove { get; set; }
        /// <summary>
        /// Null until assigned; ContactSearchResult returns its own, separate ContactIDs list of
        /// the same type.
        /// </summary>
        public System.Collections.Generic.List<string> ContactIDs { get; set; }
    }
    public class ContactSearchResult : PermissionDeniedBase {
        public System.Collections.Generic.List<string> ContactIDs { get; set; }
    }
    /// <summary>
    /// Combines two records in one request. Website fields run from IsNewWebsite through
    /// TimeZoneID, and verified-email fields from IsNewVerifiedEmail through AssignedToUid, each
    /// group led by an IsNew flag and an ID.
    /// </summary>
    public class SetupWizardSaveRequest : ApiRequest {
        public bool IsNewWebsite { get; set; }
        public string WebsiteID { get; set; }
        public bool IsAllUsersWebsite { get; set; }
        public string CompanyName { get; set; }
        public string CompanyWebsite { get; set; }
        public string Street1 { get; set; }
        public string Street2 { get; set; }
        public string City { get; set; }
        public string State { get; set; }
        public string Zip { get; set; }
        public string Country { get; set; }
        public string PrivacyPolicy { get; set; }
        public string TimeZoneID { get; set; }
        public bool IsNewVerifiedEmail { get; set; }
        public string VerifiedEmailID { get; set; }
        public bool IsAllUsersVerifiedEmail { get; set; }
        public string EmailName { get; set; }
        public string EmailAddress { get; set; }
        public string AssignedToUid { get; set; }
    }
    /// <summary>
    /// Carries only a UserID; FirstTimeResult echoes it beside IsFirstTime.
    /// </summary>
    public class FirstTimeRequest : ApiRequest {
        public string UserID { get; set; }
    }
    /// <summary>
    /// Returns a Saved ID and a separate Created flag for each of the two records, so a caller that
    /// asked for a new record can check whether one was made and read its ID.
    /// </summary>
    public class SetupWizardSaveResult : PermissionDeniedBase {
        public bool IsNewWebsiteCreated { get; set; }
        public string SavedWebsiteID { get; set; }
        public bool IsNewVerifiedEmailCreated { get; set; }
        public string SavedVerifiedEmailID { get; set; }
        public string SavedVerifiedEmailAddress { get; set; }
        public bool IsSavedVerified { get; set; }
    }
    public class FirstTimeResult : PermissionDeniedBase {
        public string UserID { get; set; }
        public bool IsFirstTime { get; set; }
    }
}
namespace DorvaZa.EEmailMergeDoc {
    /// <summary>
    /// Row for one merge document, with dates, ownership and four permission flags. Unlike the
    /// campaign ConsoleItem it carries CanSend, and unlike the outbox row its dates have no
    /// validity flags.
    /// </summary>
    public class ConsoleItem {
        public string EmailMergeDocID { get; set; }
        public string DocName { get; set; }
        public bool IsHidden { get; set; }
        public System.DateTime EditUTCDate { get; set; }
        public System.DateTime CreateUTCDate { get; set; }
        public bool IsDeleted { get; set; }
        /// <summary>
        /// DeleteUTCDate has no flag of its own; IsDeleted is the field that sits beside it, and an
        /// unset value holds DateTime.MinValue.
        /// </summary>
        public System.DateTime DeleteUTCDate { get; set; }
        public bool IsOwnerMe { get; set; }
        public string OwnerUid { get; set; }
        public string OwnerName { get; set; }
        public bool CanDelete { get; set; }
        public bool CanEdit { get; set; }
        public bool CanSetRights { get; set; }
        public bool CanSend { get; set; }
    }
    public class DeleteRequest : ApiRequest {
        public string EmailMergeDocID { get; set; }
    }
    public class DeleteResult : PermissionDeniedBase {
        public string EmailMergeDocID { get; set; }
        public bool IsSaved { get; set; }
    }
    /// <summary>
    /// UserID, UserAccess and DeletedOnly are echoed on GetConsoleResult, which adds CanViewAll.
    /// UserAccess is an untyped int, and DeletedOnly defaults to false.
    /// </summary>
    public class GetConsoleRequest : ApiRequest {
        public string UserID { get; set; }
        public int UserAccess { get; set; }
        public bool DeletedOnly { get; set; }
    }
    public class GetConsoleResult : PermissionDeniedBase {
        public string UserID { get; set; }
        public int UserAccess { get; set; }
        public bool DeletedOnly { get; set; }
        public bool CanViewAll { get; set; }
        public System.Collections.Generic.List<ConsoleItem> EmailMergeDocs { get; set; }
    }
    public class PropEditGetRequest : ApiRequest {
        public string EmailMergeDocID { get; set; }
    }
    public class PropEditGetResult : PermissionDeniedBase {
        public string EmailMergeDocID { get; set; }
        public string DocName { get; set; }
        public string CreateUid { get; set; }
        public string CreateName { get; set; }
        public System.DateTime CreateUTCDate { get; set; }
        public string EditUid { get; set; }
        public string EditName { get; set; }
        public System.DateTime EditUTCDate { get; set; }
        public bool IsDeleted { get; set; }
        public bool IsOwnerMe { get; set; }
        public string OwnerName { get; set; }
        public bool CanEditOwner { get; set; }
        public bool CanSetRights { get; set; }
        /// <summary>
        /// Fully qualified because the item type lives in the DorvaZa.UserName namespace, not in
        /// this one.
        /// </summary>
        public System.Collections.Generic.List<DorvaZa.UserName.UserNameItem> Users { get; set; }
        public bool IsHidden { get; set; }
        public string OwnerUid { get; set; }
        /// <summary>
        /// AllUserRights is a single RightsItem, while UserRights is a list of them, each with its
        /// own UserID. Both are null until assigned.
        /// </summary>
        public RightsItem AllUserRights { get; set; }
        public System.Collections.Generic.List<RightsItem> UserRights { get; set; }
    }
    /// <summary>
    /// Groups values behind three Save flags: SaveHidden with IsHidden, SaveOwner with OwnerUid,
    /// and SaveRights with AllUserRights and UserRights. All flags start false, and
    /// ECampaign.PropEditSaveRequest repeats this shape.
    /// </summary>
    public class PropEditSaveRequest : ApiRequest {
        public string EmailMergeDocID { get; set; }
        public bool SaveHidden { get; set; }
        public bool IsHidden { get; set; }
        public bool SaveOwner { get; set; }
        public string OwnerUid { get; set; }
        public bool SaveRights { get; set; }
        public RightsItem AllUserRights { get; set; }
        public System.Collections.Generic.List<RightsItem> UserRights { get; set; }
    }
    public class PropEditSaveResult : PermissionDeniedBase {
        public string EmailMergeDocID { get; set; }
        public bool IsSaved { get; set; }
    }
    /// <summary>
    /// Has the same members as ECampaign.RightsItem but is a separate type, so a list of one cannot
    /// be passed where a list of the other is expected.
    /// </summary>
    public class RightsItem {
        public string UserID { get; set; }
        public bool CanView { get; set; }
        public bool CanDelete { get; set; }
        public bool CanEdit { get; set; }
        public bool CanSetRights { get; set; }
        public bool CanSend { get; set; }
    }
    /// <summary>
    /// Undelete and delete share one shape: an ID goes in, and the same ID plus IsSaved comes back.
    /// </summary>
    public class UndeleteRequest : ApiRequest {
        public string EmailMergeDocID { get; set; }
    }
    public class UndeleteResult : PermissionDeniedBase {
        public string EmailMergeDocID { get; set; }
        public bool IsSaved { get; set; }
    }
}
namespace DorvaZa.EEditor {
    /// <summary>
    /// The token requests and results are linked only by the TokenID string: CreateTokenResult
    /// returns one, and the cleanup and close requests each carry one.
    /// </summary>
    public class CleanupTokenRequest : ApiRequest {
        public string TokenID { get; set; }
    }
    public class CreateTokenRequest : ApiRequest {
        /// <summary>
        /// CreateType is an untyped int, and DocID is null unless the caller sets it.
        /// </summary>
        public int CreateType { get; set; }
        public string DocID { get; set; }
    }
    public class CloseTokenRequest : ApiRequest {
        public string TokenID { get; set; }
    }
    public class CleanupTokenResult : PermissionDeniedBase {
        public string TokenID { get; set; }
    }
    public class CreateTokenResult : PermissionDeniedBase {
        public string TokenID { get; set; }
        public bool IsCreated { get; set; }
    }
    public class CloseTokenResult : PermissionDeniedBase {
        public string TokenID { get; set; }
        public bool IsSaved { get; set; }
        /// <summary>
        /// SavedDocID is a separate string from the TokenID echoed above, and IsSaved sits beside
        /// it.
        /// </summary>
        public string SavedDocID { get; set; }
    }
}
namespace DorvaZa.ECampaign {
    /// <summary>
    /// Campaign row. LastSentUTCDate is the only date here with a validity flag,
    /// IsLastSentDateValid, while the edit, create and delete dates have none.
    /// </summary>
    public class ConsoleItem {
        public string CampaignID { get; set; }
        public string Name { get; set; }
        public bool IsLastSentDateValid { get; set; }
        public System.DateTime LastSentUTCDate { get; set; }
        public bool IsHidden { get; set; }
        public System.DateTime EditUTCDate { get; set; }
        public System.DateTime CreateUTCDate { get; set; }
        public bool IsDeleted { get; set; }
        public System.DateTime DeleteUTCDate { get; set; }
        public bool IsOwnerMe { get; set; }
        public string OwnerUid { get; set; }
        public string OwnerName { get; set; }
        public bool CanDelete { get; set; }
        public bool CanEdit { get; set; }
        public bool CanSetRights { get; set; }
    }
    public class DeleteRequest : ApiRequest {
        public string CampaignID { get; set; }
    }
    public class DeleteResult : PermissionDeniedBase {
        public string CampaignID { get; set; }
        public bool IsSaved { get; set; }
    }
    /// <summary>
    /// IsNewCampaign is echoed on EditGetResult and carried again on EditSaveRequest, and
    /// CampaignID sits beside it in all three.
    /// </summary>
    public class EditGetRequest : ApiRequest {
        public string CampaignID { get; set; }
        public bool IsNewCampaign { get; set; }
    }
    public class EditGetResult : PermissionDeniedBase {
        /// <summary>
        /// No values are assigned, so members number from 0: FirstLastOrCompany is 0, FirstLast 1,
        /// Company 5 and Blank 9. An unset ContactNameFormat is FirstLastOrCompany, and reordering
        /// members changes what any stored number means.
        /// </summary>
        public enum ContactNameFormatEnum {
            FirstLastOrCompany,
            FirstLast,
            First,
            TitleFirstLast,
            TitleLast,
            Company,
            FirstOrCompany,
            CompanyOrFirstLast,
            CompanyOrFirst,
            Blank
        }
        public bool IsNewCampaign { get; set; }
        public string CampaignID { get; set; }
        public string Name { get; set; }
        public string Description { get; set; }
        public string Goal { get; set; }
        public string NextAction { get; set; }
        /// <summary>
        /// Four int limits, one per text field. They appear only on this result, so EditSaveRequest
        /// carries the text without them.
        /// </summary>
        public int NameMax { get; set; }
        public int DescriptionMax { get; set; }
        public int GoalMax { get; set; }
        public int NextActionMax { get; set; }
        public bool StatusIsClosed { get; set; }
        public string EmailDocID { get; set; }
        public string EmailDocName { get; set; }
        public bool IsEmailDocDeleted { get; set; }
        public bool CanViewEmailDoc { get; set; }
        public string VerifiedEmailID { get; set; }
        /// <summary>
        /// Fully qualified because within namespace ECampaign an unqualified ListItem would resolve
        /// to ECampaign.ListItem, declared below.
        /// </summary>
        public System.Collections.Generic.List<DorvaZa.EVerifiedEmail.ListItem> VerifiedEmails { get; set; }
        public ContactNameFormatEnum ContactNameFormat { get; set; }
        public string WebsiteID { get; set; }
        public System.Collections.Generic.List<DorvaZa.EWebsite.ListItem> Websites { get; set; }
        /// <summary>
        /// ExpireSentEmailDays is a separate int from the IsExpireDateValid and ExpireDate pair; an
        /// unset ExpireDate holds DateTime.MinValue.
        /// </summary>
        public int ExpireSentEmailDays { get; set; }
        public bool IsExpireDateValid { get; set; }
        public System.DateTime ExpireDate { get; set; }
        /// <summary>
        /// NotifyFrom is a single NotifyItem, while each NotifyUser in NotifyUsers carries its own
        /// NotifyItem. All of them are null until assigned.
        /// </summary>
        public NotifyItem NotifyFrom { get; set; }
        public System.Collections.Generic.List<NotifyUser> NotifyUsers { get; set; }
    }
    /// <summary>
    /// Repeats the editable fields of EditGetResult but drops the length limits, the VerifiedEmails
    /// and Websites choice lists, and the email doc's name and flags.
    /// </summary>
    public class EditSaveRequest : ApiRequest {
        public bool IsNewCampaign { get; set; }
        public string CampaignID { get; set; }
        public string Name { get; set; }
        public string Description { get; set; }
        public string Goal { get; set; }
        public string NextAction { get; set; }
        public bool StatusIsClosed { get; set; }
        public string EmailDocID { get; set; }
        public string VerifiedEmailID { get; set; }
        /// <summary>
        /// An int here, unlike the enum on EditGetResult. A value of 3 corresponds to
        /// TitleFirstLast if cast to EditGetResult.ContactNameFormatEnum.
        /// </summary>
        public int ContactNameFormat { get; set; }
        public string WebsiteID { get; set; }
        public int ExpireSentEmailDays { get; set; }
        public bool IsExpireDateValid { get; set; }
        public System.DateTime ExpireDate { get; set; }
        public NotifyItem NotifyFrom { get; set; }
        public System.Collections.Generic.List<NotifyUser> NotifyUsers { get; set; }
    }
    public class EditSaveResult : PermissionDeniedBase {
        public string CampaignID { get; set; }
        public bool IsSaved { get; set; }
    }
    public class GetConsoleRequest : ApiRequest {
        public string UserID { get; set; }
        public int UserAccess { get; set; }
        public bool DeletedOnly { get; set; }
    }
    public class GetConsoleResult : PermissionDeniedBase {
        public string UserID { get; set; }
        public int UserAccess { get; set; }
        public bool DeletedOnly { get; set; }
        public bool CanViewAll { get; set; }
        public System.Collections.Generic.List<ConsoleItem> Campaigns { get; set; }
    }
    /// <summary>
    /// A lighter form of the campaign ConsoleItem, keeping only the ID, name, hidden flag and edit
    /// date.
    /// </summary>
    public class ListItem {
        public string CampaignID { get; set; }
        public string Name { get; set; }
        public bool IsHidden { get; set; }
        public System.DateTime EditUTCDate { get; set; }
    }
    public class GetListRequest : ApiRequest {
        public string UserID { get; set; }
        public int UserAccess { get; set; }
        public bool DeletedOnly { get; set; }
    }
    /// <summary>
    /// Echoes the request's three fields like GetConsoleResult does, but has no CanViewAll.
    /// </summary>
    public class GetListResult : PermissionDeniedBase {
        public string UserID { get; set; }
        public int UserAccess { get; set; }
        public bool DeletedOnly { get; set; }
        public System.Collections.Generic.List<ListItem> Campaigns { get; set; }
    }
    /// <summary>
    /// Eighteen independent bools grouped by prefix: eleven Email_, three OtherEmail_ and four
    /// Website_. A new NotifyItem has every flag off.
    /// </summary>
    public class NotifyItem {
        public bool Email_UserLinkClicked { get; set; }
        public bool Email_CompanyLinkClicked { get; set; }
        public bool Email_MarketingWebsiteLinkClicked { get; set; }
        public bool Email_ForwardToFriendLinkClicked { get; set; }
        public bool Email_ReferFriendLinkClicked { get; set; }
        public bool Email_SocialMediaLinkClicked { get; set; }
        public bool Email_PrivacyPolicyLinkClicked { get; set; }
        public bool Email_UnsubscribeLinkClicked { get; set; }
        public bool Email_ViewInBrowserLinkClicked { get; set; }
        public bool Email_ReportSpamLinkClicked { get; set; }
        public bool Email_Opened { get; set; }
        public bool OtherEmail_ForwardedEmail { get; set; }
        public bool OtherEmail_ReferredFriend { get; set; }
        public bool OtherEmail_ReportedSpam { get; set; }
        public bool Website_CompanyWebsiteVisited { get; set; }
        public bool Website_NewSubscriber { get; set; }
        public bool Website_Unsubscribed { get; set; }
        public bool Website_UnsubscribeEmailSent { get; set; }
    }
    /// <summary>
    /// One verified-email entry with its name, address, assignee and IsVerified flag. Notify is
    /// null until assigned.
    /// </summary>
    public class NotifyUser {
        public string VerifiedEmailID { get; set; }
        public string EmailName { get; set; }
        public string EmailAddress { get; set; }
        public string AssignedToUid { get; set; }
        public bool IsVerified { get; set; }
        public NotifyItem Notify { get; set; }
    }
    public class PropEditGetRequest : ApiRequest {
        public string CampaignID { get; set; }
    }
    /// <summary>
    /// The campaign form of the property result: it adds the campaign's text, status and expiry
    /// fields and a Logs list to the owner and rights fields the merge-doc version has.
    /// </summary>
    public class PropEditGetResult : PermissionDeniedBase {
        public string CampaignID { get; set; }
        public string Name { get; set; }
        public string Description { get; set; }
        public string Goal { get; set; }
        public string NextAction { get; set; }
        public bool StatusIsClosed { get; set; }
        public int ExpireSentEmailDays { get; set; }
        public bool IsExpireDateValid { get; set; }
        public System.DateTime ExpireDate { get; set; }
        public string CreateUid { get; set; }
        public string CreateName { get; set; }
        public System.DateTime CreateUTCDate { get; set; }
        public string EditUid { get; set; }
        public string EditName { get; set; }
        public System.DateTime EditUTCDate { get; set; }
        public bool IsDeleted { get; set; }
        public bool IsOwnerMe { get; set; }
        public string OwnerName { get; set; }
        public bool CanEditOwner { get; set; }
        public bool CanSetRights { get; set; }
        public System.Collections.Generic.List<DorvaZa.UserName.UserNameItem> Users { get; set; }
        public bool IsHidden { get; set; }
        public string OwnerUid { get; set; }
        public RightsItem AllUserRights { get; set; }
        public System.Collections.Generic.List<RightsItem> UserRights { get; set; }
        /// <summary>
        /// A List of LogItem, each with its own ID, UTC creation date and Details text; null until
        /// assigned.
        /// </summary>
        public System.Collections.Generic.List<LogItem> Logs { get; set; }
    }
    public class PropEditSaveRequest : ApiRequest {
        public string CampaignID { get; set; }
        public bool SaveHidden { get; set; }
        public bool IsHidden { get; set; }
        public bool SaveOwner { get; set; }
        public string OwnerUid { get; set; }
        public bool SaveRights { get; set; }
        public RightsItem AllUserRights { get; set; }
        public System.Collections.Generic.List<RightsItem> UserRights { get; set; }
    }
    public class PropEditSaveResult : PermissionDeniedBase {
        public string CampaignID { get; set; }
        public bool IsSaved { get; set; }
    }
    public class LogItem {
        public string LogID { get; set; }
        public System.DateTime CreateUTCDate { get; set; }
        public string Details { get; set; }
    }
    public class RightsItem {
        public string UserID { get; set; }
        public bool CanView { get; set; }
        public bool CanDelete { get; set; }
        public bool CanEdit { get; set; }
        public bool CanSetRights { get; set; }
        public bool CanSend { get; set; }
    }
    /// <summary>
    /// Same ID-in, ID-plus-IsSaved-out shape as DeleteRequest and DeleteResult above.
    /// </summary>
    public class UndeleteRequest : ApiRequest {
        public string CampaignID { get; set; }
    }
    public class UndeleteResult : PermissionDeniedBase {
        public string CampaignID { get; set; }
        public bool IsSaved { get; set; }
    }
}
namespace DorvaZa.ECampaignGroup {
    /// <summary>
    /// Holds a campaign's ID, name and IsDeleted flag, without the dates or rights that the
    /// campaign ConsoleItem carries.
    /// </summary>
    public class CampaignItem {
        public string CampaignID { get; set; }
        public string Name { get; set; }
        public bool IsDeleted { get; set; }
    }
}
