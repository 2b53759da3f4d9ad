/*
 * Plain data types and constant tables with no behaviour of their own. Each output kind (envelope,
 * label, report, form, letter) has a settings object. Label, report, form and letter also have Get
 * and Save request/result pairs: a Get request names a user and an IsQuick flag and its result
 * carries the settings, while a Save request carries settings and its result reports IsSaved. The
 * other namespaces hold enums, JSON format codes and field identifier strings. These are const or
 * enum values, so they are compiled into every caller, and changing one means rebuilding the code
 * that uses it.
 */
namespace DorvaZa.AccMenu {
	/// <summary>
	/// Holds the envelope options. The block from IsQuick to TrackText also appears in the other
	/// settings classes, but there is no shared base type, so an edit to that block must be
	/// repeated in each class. Notation and Endorsement exist only here. A new instance starts with
	/// false bools, zero ints and null strings.
	/// </summary>
	public class EnvelopeSettings {
		public bool IsQuick { get; set; }
		public string DocPathAndFile { get; set; }
		public bool UseReturnAddress { get; set; }
		public string ReturnAddressDesc { get; set; }
		public int SendOutputTo { get; set; }
		public string PrinterDeviceName { get; set; }
		public string EmailSubject { get; set; }
		public bool EmailAsAttachment { get; set; }
		public bool RangeIsSelect { get; set; }
		/// <summary>
		/// RangeSize, RangeStart and RangeEnd are independent setters that all default to 0, and
		/// this class does not keep them in order or in line with one another.
		/// </summary>
		public int RangeSize { get; set; }
		public int RangeStart { get; set; }
		public int RangeEnd { get; set; }
		public bool UsePostalReg { get; set; }
		public bool UseBarcode { get; set; }
		public bool IsCopyToLog { get; set; }
		public bool IsTrackLog { get; set; }
		public string TrackText { get; set; }
		public string ContactNameFormat { get; set; }
		public string Notation { get; set; }
		public string Endorsement { get; set; }
		public int SkipLineCount { get; set; }
		public bool UseContactName { get; set; }
		public bool UseContactPosition { get; set; }
		public bool UseContactCompany { get; set; }
		public bool UseContactDept { get; set; }
	}
	/// <summary>
	/// The request half of the label Get pair. It sends a user id and the same IsQuick flag that
	/// LabelSettings holds in its own IsQuick.
	/// </summary>
	public class LabelGetSettingsRequest : ApiRequest {
		public string UserID { get; set; }
		public bool IsQuick { get; set; }
	}
	/// <summary>
	/// Settings stays null until the code that builds this result assigns it, so readers should
	/// check it before use.
	/// </summary>
	public class LabelGetSettingsResult : PermissionDeniedBase {
		public string UserID { get; set; }
		public LabelSettings Settings { get; set; }
	}
	public class LabelSaveSettingsRequest : ApiRequest {
		public string UserID { get; set; }
		public LabelSettings Settings { get; set; }
	}
	public class LabelSaveSettingsResult : PermissionDeniedBase {
		public string UserID { get; set; }
		/// <summary>
		/// The explicit false matches the bool default, so a result that is built but never marked
		/// reports the settings as not saved.
		/// </summary>
		public bool IsSaved { get; set; } = false;
	}
	/// <summary>
	/// Carries the same shared block as EnvelopeSettings, plus the contact-name flags,
	/// SkipLineCount, CopyCount and UseEconomize.
	/// </summary>
	public class LabelSettings {
		public bool IsQuick { get; set; }
		public string DocPathAndFile { get; set; }
		public bool UseReturnAddress { get; set; }
		public string ReturnAddressDesc { get; set; }
		public int SendOutputTo { get; set; }
		public string PrinterDeviceName { get; set; }
		public string EmailSubject { get; set; }
		public bool EmailAsAttachment { get; set; }
		public bool RangeIsSelect { get; set; }
		public int RangeSize { get; set; }
		public int RangeStart { get; set; }
		public int RangeEnd { get; set; }
		public bool UsePostalReg { get; set; }
		public bool UseBarcode { get; set; }
		public bool IsCopyToLog { get; set; }
		public bool IsTrackLog { get; set; }
		public string TrackText { get; set; }
		public string ContactNameFormat { get; set; }
		public bool UseContactName { get; set; }
		public bool UseContactPosition { get; set; }
		public bool UseContactCompany { get; set; }
		public bool UseContactDept { get; set; }
		public int SkipLineCount { get; set; }
		/// <summary>
		/// An unset CopyCount is 0. Nothing in this class raises it to a minimum.
		/// </summary>
		public int CopyCount { get; set; }
		public bool UseEconomize { get; set; }

	}
	/// <summary>
	/// Report Get and Save follow the label pattern member for member, with ReportSettings in place
	/// of LabelSettings.
	/// </summary>
	public class ReportGetSettingsRequest : ApiRequest {
		public string UserID { get; set; }
		public bool IsQuick { get; set; }
	}
	public class ReportGetSettingsResult : PermissionDeniedBase {
		public string UserID { get; set; }
		public ReportSettings Settings { get; set; }
	}
	public class ReportSaveSettingsRequest : ApiRequest {
		public string UserID { get; set; }
		public ReportSettings Settings { get; set; }
	}
	/// <summary>
	/// As with the label result, IsSaved stays false unless it is set.
	/// </summary>
	public class ReportSaveSettingsResult : PermissionDeniedBase {
		public string UserID { get; set; }
		public bool IsSaved { get; set; } = false;
	}
	/// <summary>
	/// Report options add PhoneCount, AddressCount and UseUpperName to the shared block and contact
	/// flags. There is no SkipLineCount here.
	/// </summary>
	public class ReportSettings {
		public bool IsQuick { get; set; }
		public string DocPathAndFile { get; set; }
		public bool UseReturnAddress { get; set; }
		public string ReturnAddressDesc { get; set; }
		public int SendOutputTo { get; set; }
		public string PrinterDeviceName { get; set; }
		public string EmailSubject { get; set; }
		public bool EmailAsAttachment { get; set; }
		public bool RangeIsSelect { get; set; }
		public int RangeSize { get; set; }
		public int RangeStart { get; set; }
		public int RangeEnd { get; set; }
		public bool UsePostalReg { get; set; }
		public bool UseBarcode { get; set; }
		public bool IsCopyToLog { get; set; }
		public bool IsTrackLog { get; set; }
		public string TrackText { get; set; }
		public string ContactNameFormat { get; set; }
		public bool UseContactName { get; set; }
		public bool UseContactPosition { get; set; }
		public bool UseContactCompany { get; set; }
		public bool UseContactDept { get; set; }
		/// <summary>
		/// PhoneCount and AddressCount are plain ints with default 0, and nothing here bounds them.
		/// </summary>
		public int PhoneCount { get; set; }
		public int AddressCount { get; set; }
		public bool UseUpperName { get; set; }
	}
}

namespace DorvaZa.AccMenu {
	/// <summary>
	/// Form options keep the shared block but have no contact-name fields. They add DateFormat and
	/// SalesmanName, both null when unset.
	/// </summary>
	public class FormSettings {
		public bool IsQuick { get; set; }
		public string DocPathAndFile { get; set; }
		public bool UseReturnAddress { get; set; }
		public string ReturnAddressDesc { get; set; }
		public int SendOutputTo { get; set; }
		public string PrinterDeviceName { get; set; }
		public string EmailSubject { get; set; }
		public bool EmailAsAttachment { get; set; }
		public bool RangeIsSelect { get; set; }
		public int RangeSize { get; set; }
		public int RangeStart { get; set; }
		public int RangeEnd { get; set; }
		public bool UsePostalReg { get; set; }
		public bool UseBarcode { get; set; }
		public bool IsCopyToLog { get; set; }
		public bool IsTrackLog { get; set; }
		public string TrackText { get; set; }
		public string DateFormat { get; set; }
		public string SalesmanName { get; set; }
	}
	/// <summary>
	/// The form Get/Save pair has the same shape as the label and report pairs.
	/// </summary>
	public class FormGetSettingsRequest : ApiRequest {
		public string UserID { get; set; }
		public bool IsQuick { get; set; }
	}
	public class FormGetSettingsResult : PermissionDeniedBase {
		public string UserID { get; set; }
		public FormSettings Settings { get; set; }
	}
	public class FormSaveSettingsRequest : ApiRequest {
		public string UserID { get; set; }
		public FormSettings Settings { get; set; }
	}
	public class FormSaveSettingsResult : PermissionDeniedBase {
		public string UserID { get; set; }
		public bool IsSaved { get; set; } = false;
	}
	/// <summary>
	/// Letter options are the largest set. Closing, enclosure, CC and attention each pair a value
	/// string with a prefix string, and enclosure also has a separator. All of these are null until
	/// assigned.
	/// </summary>
	public class LetterSettings {
		public bool IsQuick { get; set; }
		public string DocPathAndFile { get; set; }
		public bool UseReturnAddress { get; set; }
		public string ReturnAddressDesc { get; set; }
		public int SendOutputTo { get; set; }
		public string PrinterDeviceName { get; set; }
		public string EmailSubject { get; set; }
		public bool EmailAsAttachment { get; set; }
		public bool RangeIsSelect { get; set; }
		public int RangeSize { get; set; }
		public int RangeStart { get; set; }
		public int RangeEnd { get; set; }
		public bool UsePostalReg { get; set; }
		public bool UseBarcode { get; set; }
		public bool IsCopyToLog { get; set; }
		public bool IsTrackLog { get; set; }
		public string TrackText { get; set; }
		public string DateFormat { get; set; }
		public string ContactNameFormat { get; set; }
		public string SalutationFormat { get; set; }
		public string ClosingValue { get; set; }
		public string ClosingName { get; set; }
		public string ClosingPosition { get; set; }
		public string EncValue { get; set; }
		public string EncPrefix { get; set; }
		public string EncSeparator { get; set; }
		public string CCValue { get; set; }
		public string CCPrefix { get; set; }
		public string AttValue { get; set; }
		public string AttPrefix { get; set; }
		/// <summary>
		/// UseInitials and Initials are set separately, so Initials can hold text while UseInitials
		/// is false.
		/// </summary>
		public bool UseInitials { get; set; }
		public string Initials { get; set; }
		public bool UseLetterHead { get; set; }
		public int SkipLineCount { get; set; }
	}
	/// <summary>
	/// The letter types are declared Save before Get, unlike the other groups. Declaration order
	/// has no effect in C#.
	/// </summary>
	public class LetterSaveSettingsRequest : ApiRequest {
		public string UserID { get; set; }
		public LetterSettings Settings { get; set; }
	}
	public class LetterGetSettingsRequest : ApiRequest {
		public string UserID { get; set; }
		public bool IsQuick { get; set; }
	}
	public class LetterSaveSettingsResult : PermissionDeniedBase {
		public string UserID { get; set; }
		public bool IsSaved { get; set; } = false;
	}
	public class LetterGetSettingsResult : PermissionDeniedBase {
		public string UserID { get; set; }
		public LetterSettings Settings { get; set; }
	}
}

namespace DorvaZa {
	/// <summary>
	/// Eight string codes whose member names combine three two-way choices: OaJson or Full,
	/// indented or not, and Null or NoNull. That gives 2×2×2 members. The codes are opaque, so
	/// callers should use these constants rather than typing the strings.
	/// </summary>
	public static class ApiJsonFormat {
		public const string OaJson_Null = "oan_nu";
		public const string OaJsonIndent_Null = "oai_nu";
		public const string Full_Null = "fun_nu";
		public const string FullIndent_Null = "fui_nu";
		public const string OaJson_NoNull = "oan_nn";
		public const string OaJsonIndent_NoNull = "oai_nn";
		public const string Full_NoNull = "fun_nn";
		public const string FullIndent_NoNull = "fui_nn";
	}
}

namespace DorvaZa.Constants.Appt {
	/// <summary>
	/// None is 0, so default(Status_Enum) and any unset field of this type read as None.
	/// </summary>
	public enum Status_Enum {
		None = 0,
		Complete = 1,
		Rescheduled = 2,
		Canceled = 3,
		Confirmed = 4,
		Unconfirmed = 5,
		NoShow = 6
	}
	/// <summary>
	/// Display texts that line up with Status_Enum only by member name, since no code maps one to
	/// the other. Complete displays as "Done" and NoShow has a space. A file that imports both this
	/// namespace and Constants.Task sees two Status_Enum and two StatusTextConst types and must
	/// qualify them.
	/// </summary>
	public static class StatusTextConst {
		public const string None = "";
		public const string Complete = "Done";
		public const string Rescheduled = "Rescheduled";
		public const string Canceled = "Canceled";
		public const string Confirmed = "Confirmed";
		public const string Unconfirmed = "Unconfirmed";
		public const string NoShow = "No Show";
	}
}

namespace DorvaZa.Constants.QuavabexConst {
	/// <summary>
	/// Year bounds given as ints. Any check of whether they are inclusive happens in the code that
	/// compares against them.
	/// </summary>
	public static class Calendar {
		public const int YearMin = 1900;
		public const int YearMax = 2099;
	}

	public static class CustomField {
		/// <summary>
		/// 1e13 is 10,000,000,000,000 and is exact as a double.
		/// </summary>
		public const double CurrencyMax = 1e13;
		/// <summary>
		/// A double cannot hold this literal exactly; near 1e14 the spacing between doubles is
		/// 1/64. Comparisons at the third decimal place therefore use the nearest representable
		/// value, not the written one.
		/// </summary>
		public const double FloatMax = 99999999999999.999;
	}

	/// <summary>
	/// Field ids are prefix plus suffix strings. For example, Name_Title is "PNA_Title", which
	/// begins with NamePrefix "PNA_". Member names do not always match their values: Name_EntryID
	/// is "PNA_Eid" and Name_EditUid is "PNA_LastEditUid". Look ids up by value.
	/// </summary>
	public static class FieldDataID {
		public const string Name_Title = "PNA_Title";
		public const string Name_First = "PNA_First";
		public const string Name_Middle = "PNA_Middle";
		public const string Name_Last = "PNA_Last";
		public const string Name_Post = "PNA_Post";
		public const string Name_Nickname = "PNA_Nickname";
		public const string Name_Company = "PNA_Company";
		public const string Name_ReferBy = "PNA_ReferBy";
		public const string Name_EntryID = "PNA_Eid";
		public const string Name_OwnerUid = "PNA_OwnerUid";
		public const string Name_CreateUid = "PNA_CreateUid";
		public const string Name_EditUid = "PNA_LastEditUid";
		public const string Name_CreateDate = "PNA_CreateDate";
		public const string Name_EditDate = "PNA_LastEditDate";
		public const string Name_AccessProxy = "PNA_AccessProxy";
		public const string Name_AccessPublic = "PNA_AccessPublic";

		/// <summary>
		/// Address ids share AddressPrefix "PAD_", and the phone, email and web groups below follow
		/// the same pattern with their own prefixes.
		/// </summary>
		public const string Address_Type = "PAD_Type";
		public const string Address_Position = "PAD_Position";
		public const string Address_Dept = "PAD_Dept";
		public const string Address_Company = "PAD_Company";
		public const string Address_StreetA = "PAD_StreetA";
		public const string Address_StreetB = "PAD_StreetB";
		public const string Address_City = "PAD_City";
		public const string Address_State = "PAD_State";
		public const string Address_Zip = "PAD_Zip";
		public const string Address_Country = "PAD_Country";
		public const string Address_County = "PAD_County";

		public const string Phone_Type = "PPH_Type";
		public const string Phone_Country = "PPH_Country";
		public const string Phone_AreaCode = "PPH_AreaCode";
		public const string Phone_Number = "PPH_Number";
		public const string Phone_Extension = "PPH_Extension";

		public const string Email_Type = "PEM_Type";
		public const string Email_Address = "PEM_Address";

		public const string Web_Type = "PWB_Type";
		public const string Web_Address = "PWB_Address";

		public const string Notes_All = "PNT_Notes";
		public const string PriNotes_All = "PPN_Notes";

		public const string Cat_Name = "PCA_Name";

		/// <summary>
		/// Intel, log, doc-link and contact-link ids use PKI_, PLG_, PDL_ and PIR_, which have no
		/// prefix constant in this class. A test against the prefix list will not recognise them.
		/// </summary>
		public const string Intel_Desc = "PKI_Desc";
		public const string Log_Desc = "PLG_Desc";

		public const string DocLink_Desc = "PDL_Desc";
		public const string DocLink_File = "PDL_File";
		public const string ContactLink_Desc = "PIR_Desc";

		/// <summary>
		/// These two ids have no prefix, so no StartsWith test against the prefix constants matches
		/// them.
		/// </summary>
		public const string SortByName = "SortByName";
		public const string SortByCompany = "SortByCompany";

		/// <summary>
		/// The prefix constants each end in an underscore. Testing an id with StartsWith against
		/// one of them identifies its group: "PPH_Number" matches PhonePrefix.
		/// </summary>
		public const string NamePrefix = "PNA_";
		public const string AddressPrefix = "PAD_";
		public const string PhonePrefix = "PPH_";
		public const string EmailPrefix = "PEM_";
		public const string WebPrefix = "PWB_";
		public const string CatPrefix = "PCA_";
		public const string NotePrefix = "PNT_";
		public const string PriNotePrefix = "PPN_";
		public const string CustomPrefix = "PCS_";
		public const string ExtraPrefix = "PEX_";

		public const string Name_OwnerName = "PNA_OwnerName";
		public const string Name_CreateName = "PNA_CreateName";
		public const string Name_EditName = "PNA_LastEditName";

		/// <summary>
		/// These category ids share "PCA_" with Cat_Name, so a prefix test puts them in the same
		/// group as the stored category name.
		/// </summary>
		public const string CatOne = "PCA_One";
		public const string CatAll = "PCA_All";
		public const string CatCat = "PCA_Cat";
		public const string CatFull = "PCA_Full";

		/// <summary>
		/// Every member from here down uses ExtraPrefix "PEX_". For example, Name_FirstLast is
		/// "PEX_NameFL" and Phone_TenDigits is "PEX_Phone10Digits".
		/// </summary>
		public const string AnyNotes = "PEX_AnyNotes";
		public const string AnyCompany = "PEX_AnyCompany";
		public const string Name_Full = "PEX_NameFull";
		public const string Name_FirstLast = "PEX_NameFL";
		public const string Name_TitleFirstLast = "PEX_NameTFL";
		public const string Name_LastCommaFirst = "PEX_NameLF";
		public const string Name_TitleFirstMiddleLast = "PEX_NameTFML";
		public const string Notes_FirstLine = "PEX_FirstListNotes";
		public const string PriNotes_FirstLine = "PEX_FirstListPriNotes";
		public const string Address_CityAndState = "PEX_CityAndState";
		public const string Address_CityStateAndZip = "PEX_CityStateAndZip";
		public const string Address_Default = "PEX_AddressDefault";
		public const string Phone_Full = "PEX_PhoneFull";
		public const string Phone_Rev = "PEX_PhoneRev";
		public const string Phone_Short = "PEX_PhoneShort";
		public const string Phone_AreaNumber = "PEX_PhoneAreaNumber";
		public const string Phone_AreaParenNumber = "PEX_PhoneAreaParenNumber";
		public const string Phone_TenDigits = "PEX_Phone10Digits";
		public const string AnyCustomText = "PEX_AnyCustomText";
		public const string NotInFolders = "PEX_NotInFolders";
		public const string AlsoInAllFolders = "PEX_AlsoInAllFolders";
		public const string AlsoInAnyFolder = "PEX_AlsoInAnyFolder";
		public const string NotInLists = "PEX_NotInLists";
		public const string AlsoInAllLists = "PEX_AlsoInAllLists";
		public const string AlsoInAnyList = "PEX_AlsoInAnyList";
		public const string ContactLinks = "PEX_ContactLinks";
	}

	/// <summary>
	/// GUID-formatted strings with braces, one per standard field, grouped like FieldDataID. This
	/// class also has members that FieldDataID lacks, such as Name_ContactDate, Name_ContactAccess
	/// and Name_AccessUser. The strings are written by hand, so the text of each value must be
	/// matched exactly.
	/// </summary>
	public static class StandardFieldID {
		public const string Name_EntryID = "{00000000-0000-0000-0000-200100000000}";
		public const string Name_OwnerUid = "{00000000-0000-0000-0000-200200000000}";
		public const string Name_Title = "{00000000-0000-0000-0000-200300000000}";
		public const string Name_First = "{00000000-0000-0000-0000-200400000000}";
		public const string Name_Middle = "{00000000-0000-0000-0000-200500000000}";
		public const string Name_Last = "{00000000-0000-0000-0000-200600000000}";
		public const string Name_Post = "{00000000-0000-0000-0000-200700000000}";
		public const string Name_Nickname = "{00000000-0000-0000-0000-200800000000}";
		public const string Name_Company = "{00000000-0000-0000-0000-200900000000}";
		public const string Name_ReferBy = "{00000000-0000-0000-0000-201000000000}";
		public const string Name_CreateUid = "{00000000-0000-0000-0000-201100000000}";
		public const string Name_CreateDate = "{00000000-0000-0000-0000-201200000000}";
		public const string Name_LastEditUid = "{00000000-0000-0000-0000-201300000000}";
		public const string Name_LastEditDate = "{00000000-0000-0000-0000-201400000000}";
		public const string Name_ContactDate = "{00000000-0000-0000-0000-201500000000}";
		public const string Name_ContactAccess = "{00000000-0000-0000-0000-201600000000}";
		public const string Name_AccessProxy = "{00000000-0000-0000-0000-201700000000}";
		public const string Name_AccessPublic = "{00000000-0000-0000-0000-201800000000}";
		public const string Name_AccessUser = "{00000000-0000-0000-0000-201900000000}";

		public const string Address_Type = "{00000000-0000-0000-0000-202000000000}";
		public const string Address_Position = "{00000000-0000-0000-0000-202100000000}";
		public const string Address_Dept = "{00000000-0000-0000-0000-202200000000}";
		public const string Address_Company = "{00000000-0000-0000-0000-202300000000}";
		public const string Address_StreetA = "{00000000-0000-0000-0000-202400000000}";
		public const string Address_StreetB = "{00000000-0000-0000-0000-202500000000}";
		public const string Address_City = "{00000000-0000-0000-0000-202600000000}";
		public const string Address_State = "{00000000-0000-0000-0000-202700000000}";
		public const string Address_Zip = "{00000000-0000-0000-0000-202800000000}";
		public const string Address_Country = "{00000000-0000-0000-0000-202900000000}";
		/// <summary>
		/// Values here are not evenly spaced from one member to the next. Read each id from its own
		/// constant rather than working it out from its neighbours.
		/// </summary>
		public const string Address_County = "{00000000-0000-0000-0000-203100000000}";

		public const string Phone_Type = "{00000000-0000-0000-0000-203200000000}";
		public const string Phone_AreaCode = "{00000000-0000-0000-0000-203300000000}";
		public const string Phone_Country = "{00000000-0000-0000-0000-203400000000}";
		public const string Phone_Number = "{00000000-0000-0000-0000-203500000000}";
		public const string Phone_Ext = "{00000000-0000-0000-0000-203600000000}";

		public const string Email_Type = "{00000000-0000-0000-0000-203800000000}";
		public const string Email_Address = "{00000000-0000-0000-0000-203900000000}";

		public const string Web_Type = "{00000000-0000-0000-0000-204100000000}";
		public const string Web_Address = "{00000000-0000-0000-0000-204200000000}";

		public const string Notes_Full = "{00000000-0000-0000-0000-204400000000}";
		public const string PriNotes_Full = "{00000000-0000-0000-0000-204500000000}";

		public const string Category_Name = "{00000000-0000-0000-0000-204600000000}";

		public const string Intel_Desc = "{00000000-0000-0000-0000-204700000000}";

		public const string Log_Desc = "{00000000-0000-0000-0000-204800000000}";

		public const string DocLink_Desc = "{00000000-0000-0000-0000-204900000000}";
		public const string DocLink_File = "{00000000-0000-0000-0000-205000000000}";
		public const string ContactLink_Desc = "{00000000-0000-0000-0000-205100000000}";
	}

	/// <summary>
	/// Unlimited_Actual has the same value as NoteTextSize.Notes_Size_Actual, and Normal has the
	/// same value as CustomTextSize.FieldValue_Size. They are separate constants, so changing one
	/// leaves the others as they are.
	/// </summary>
	public static class TextSize {
		public const int Unlimited_Actual = 100000;
		public const int Normal = 255;
	}
}

namespace DorvaZa.Constants.Cat {
	/// <summary>
	/// Values 0, 1, 16 and 32. AccessOwner is 0, so it is the default for an unset field of this
	/// type.
	/// </summary>
	public enum CatAccess_Enum {
		AccessOwner = 0,
		AccessProxy = 1,
		AccessPublic = 16,
		AccessPublicReadOnly = 32,
	}
}

namespace DorvaZa.Constants.Custom {
	/// <summary>
	/// 255 characters, the same number as TextSize.Normal, but the two are declared separately.
	/// </summary>
	public static class CustomTextSize {
		public const int FieldValue_Size = 255;
	}

	/// <summary>
	/// Member for member, the values match Field.TextFormat_Enum: 0 to 4 in the same order. A cast
	/// between the two keeps AllCaps as AllCaps, even though one names the lower-case member
	/// LowerCase and the other Lower.
	/// </summary>
	public enum FieldText_Enum {
		AsTyped = 0,
		AllCaps = 1,
		LowerCase = 2,
		FirstCaps = 3,
		Numeric = 4,
	}
	/// <summary>
	/// Values are grouped by hundreds: 0 for text, 100 to 102 for the date and time kinds, and 200
	/// to 204 for numeric and boolean kinds. A cast from an int outside these values still produces
	/// an unnamed enum value.
	/// </summary>
	public enum FieldType_Enum {
		TextValue = 0,
		DateValue = 100,
		TimeValue = 101,
		DateTimeValue = 102,
		FloatValue = 200,
		PosIntValue = 201,
		IntValue = 202,
		CurrencyValue = 203,
		BooleanValue = 204,
	}
}

namespace DorvaZa.Constants.EmActivityLog {
	/// <summary>
	/// Every single member is a distinct power of two, so members can be added or ORed into one int
	/// and tested with &amp;. For example, (mask &amp; Email_Opened) != 0 checks for bit 128.
	/// </summary>
	public enum ActivityType_Enum {
		NotSet = 0,
		Email_UserLinkClicked = 1,
		Email_CompanyLinkClicked = 2,
		Email_ForwardToFriendLinkClicked = 4,
		Email_ReferFriendLinkClicked = 8,
		Email_PrivacyPolicyLinkClicked = 16,
		Email_UnsubscribeLinkClicked = 32,
		Email_ReportSpamLinkClicked = 64,
		Email_Opened = 128,
		Email_MarketingWebsiteLinkClicked = 256,
		Email_ViewInBrowserLinkClicked = 512,
		Email_SocialMediaLinkClicked = 1024,

		OtherEmail_ForwardedToFriend = 2048,
		OtherEmail_ReferredFriend = 4096,
		OtherEmail_ReportedSpam = 8192,

		Website_CompanyRedirect = 32768,
		Website_NewSubscriber = 65536,
		Website_Unsubscribed = 131072,
		Website_UnsubscribeEmailSent = 262144,
		Website_UserRedirect = 524288,

		PlaceHolder = 1073741824,

		/// <summary>
		/// 65536 + 32768 + 524288 + 2048 + 4096 = 628736. Since each term is a separate bit, the
		/// sum equals their bitwise OR.
		/// </summary>
		Default_NewWebsite = Website_NewSubscriber + Website_CompanyRedirect + Website_UserRedirect + OtherEmail_ForwardedToFriend + OtherEmail_ReferredFriend,
		/// <summary>
		/// 1 + 2 + 4 + 8 + 256 + 1024 + 2048 + 4096 + 32768 + 65536 = 105743. Email_Opened (128) is
		/// not among these bits.
		/// </summary>
		Default_NewCampaign = Email_UserLinkClicked + Email_CompanyLinkClicked + Email_ForwardToFriendLinkClicked + Email_ReferFriendLinkClicked + Email_MarketingWebsiteLinkClicked + Email_SocialMediaLinkClicked + OtherEmail_ForwardedToFriend + OtherEmail_ReferredFriend + Website_CompanyRedirect + Website_NewSubscriber,
		/// <summary>
		/// 105743 + 128 = 105871. This is correct only because bit 128 is absent from
		/// Default_NewCampaign; adding a bit that is already set would carry into a higher bit.
		/// </summary>
		Default_NewCampaign_WithEmailOpened = Default_NewCampaign + Email_Opened,
		/// <summary>
		/// 105871 + 1073741824 = 1073847695. PlaceHolder is bit 30, so the total still fits in a
		/// signed int, whose maximum is 2147483647.
		/// </summary>
		Default_NonCampaign = Default_NewCampaign_WithEmailOpened + PlaceHolder,
	}
}

namespace DorvaZa.Constants.EmCampaign {
	/// <summary>
	/// FirstLastOrCompany is 0 and so is the default. The settings classes hold ContactNameFormat
	/// as a string, not as this enum.
	/// </summary>
	public enum ContactNameFormat_Enum {
		FirstLastOrCompany = 0,
		FirstLast = 1,
		First = 2,
		TitleFirstLast = 3,
		TitleLast = 4,
		Company = 5,
		FirstOrCompany = 6,
		CompanyOrFirstLast = 7,
		CompanyOrFirst = 8,
		Blank = 9,
	}
}

namespace DorvaZa.Constants.EmSentEmail {
	/// <summary>
	/// NotSet is 0, so a newly created record holding this type reads as NotSet until it is
	/// assigned.
	/// </summary>
	public enum Status_Enum {
		NotSet = 0,
		Unsent = 1,
		SendSuccess = 2,
		SendFailed = 3,
		Bounced = 4,
		BadAddress = 5,
	}
}

namespace DorvaZa.Constants.EmWebsiteContactLink {
	/// <summary>
	/// Values include 5, 7 and 9, which are not single bits. Treat members as one choice each, not
	/// as combinable flags.
	/// </summary>
	public enum FolderType_Enum {
		NotSet = 0,
		Subscribe = 1,
		Unsubscribe = 2,
		ReferralSource = 4,
		Referral = 5,
		InvalidEmailAddress = 7,
		BouncedEmail = 8,
		NoEmailAddress = 9,
	}
}

namespace DorvaZa.Constants.Field {
	/// <summary>
	/// PublicFull is 0 and therefore the default, so an unset field of this type reads as full
	/// public access.
	/// </summary>
	public enum AccessLevel_Enum {
		PublicFull = 0,
		PublicReadOnly = 1,
		PrivateOnly = 2,
	}
	public enum TextFormat_Enum {
		AsTyped = 0,
		AllCaps = 1,
		Lower = 2,
		FirstCaps = 3,
		Numeric = 4
	}
}

namespace DorvaZa.Constants.Folder {
	/// <summary>
	/// AllContacts is 0 and is the default. MyPhoneBook shares the value 100 with
	/// FolderRel.FolderType_Enum.MyPhoneBook.
	/// </summary>
	public enum RootType_Enum {
		AllContacts = 0,
		SharedRoot = 1,
		PublicRoot = 2,
		AllMyPhoneBook = 6,
		MyPhoneBook = 100,
		MyOtherFolders = 201,
	}
}

namespace DorvaZa.Constants.FolderRel {
	/// <summary>
	/// Neither member is 0, so default(FolderType_Enum) is an unnamed value that matches neither
	/// MyPhoneBook nor UserDefined.
	/// </summary>
	public enum FolderType_Enum {
		MyPhoneBook = 100,
		UserDefined = 300,
	}
}

namespace DorvaZa.Constants.ImportFormat {
	/// <summary>
	/// NotSet is 0 in both import enums, so unset fields read as NotSet.
	/// </summary>
	public enum FileType_Enum {
		NotSet = 0,
		TabSeparated = 1,
		CommaSeparated = 2,
		AccText = 3,
	}
	public enum ImportType_Enum {
		NotSet = 0,
		Contact = 1,
		Appointment = 2,
		Task = 3,
	}
}

namespace DorvaZa.Constants.Log {
	/// <summary>
	/// None is 0 and is the default.
	/// </summary>
	public enum LogType_Enum {
		None = 0,
		Email = 1
	}
}

namespace DorvaZa.Constants.MsoAutoSetting {
	/// <summary>
	/// Weekly is 0, so an unset frequency reads as Weekly rather than as an empty value.
	/// </summary>
	public enum Frequency_Enum {
		Weekly = 0,
		OnceDaily = 1,
		TwiceDaily = 2,
		Hourly = 3,
		Minutes = 4,
	}
}

namespace DorvaZa.Constants.MsoPrefSetting {
	/// <summary>
	/// PublicNotes is 0 and is the default. None is 2 here, not 0.
	/// </summary>
	public enum ContactNotes_Enum {
		PublicNotes = 0,
		PrivateNotes = 1,
		None = 2
	}
}

namespace DorvaZa.Constants.Name {
	/// <summary>
	/// Integer access values in which Read is bit 1. PublicAll, 127, has its seven low bits set,
	/// and PublicReadOnlyInfo is 113 = 64 + 32 + 16 + 1. That includes the Read bit and is a subset
	/// of 127.
	/// </summary>
	public static class AccessContact {
		public const int Read = 1;
		public const int PublicNone = 0;
		public const int PublicAll = 127;
		public const int PublicReadOnlyInfo = 113;
	}
}

namespace DorvaZa.Constants.NetSession {
	/// <summary>
	/// The QUAVABEX_ members are the PhoneBook and Calendar values plus 1000 (1100, 1101).
	/// </summary>
	public enum LoginApp_Enum {
		NotSet = 0,
		PhoneBook = 100,
		Calendar = 101,
		/// <summary>
		/// OutlookSync has no matching member offset by 1000.
		/// </summary>
		OutlookSync = 103,
		QUAVABEX_PhoneBook = 1100,
		QUAVABEX_Calendar = 1101,
	}
}

namespace DorvaZa.Constants.Note {
	/// <summary>
	/// The same 100000 as TextSize.Unlimited_Actual, declared separately.
	/// </summary>
	public static class NoteTextSize {
		public const int Notes_Size_Actual = 100000;
	}
}

namespace DorvaZa.Constants.PrintDefFormat {
	/// <summary>
	/// NotSet is -1, so default(PrintType_Enum) is PhoneBook (0), not NotSet. Code that means
	/// "unset" must assign NotSet explicitly.
	/// </summary>
	public enum PrintType_Enum {
		NotSet = -1,
		PhoneBook = 0,
		MiniBook = 1,
		Label = 2,
		Calendar = 3,
	};
}

namespace DorvaZa.Constants.Task {
	/// <summary>
	/// NotStarted is 0 and therefore the default. The matching text class below pairs with it by
	/// member name only.
	/// </summary>
	public enum Status_Enum {
		NotStarted = 0,
		Complete = 1,
		InProgress = 2,
		Waiting = 3,
		Deferred = 4
	}
	/// <summary>
	/// Complete displays as "Complete/Done", which differs from Appt's "Done". Choose the class
	/// from the namespace that matches the record type.
	/// </summary>
	public static class StatusTextConst {
		public const string NotStarted = "Not Started";
		public const string Complete = "Complete/Done";
		public const string InProgress = "In Progress";
		public const string Waiting = "Waiting";
		public const string Deferred = "Deferred";
	}
}
