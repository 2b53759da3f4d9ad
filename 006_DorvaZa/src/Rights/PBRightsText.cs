/*
 * Text counterpart of PBRights. It has one string property for each bool right in PBRights, under
 * the same name, and none for UserLevel. GetLevelsResult exposes it as Descriptions.
 */
namespace DorvaZa.Rights
{
	public partial class PBRightsText
	{
		/// <summary>
		/// When a bool right is added to PBRights, add a string here under the same name, or that
		/// right has no place for its text.
		/// </summary>
		public string Contact_CreateNew{get;set;}
		public string Contact_Edit{get;set;}
		public string Contact_SetAccess{get;set;}
		public string ContactDelete_OwnerOrProxy{get;set;}
		public string ContactOwner_AssignAny{get;set;}
		public string ContactDelete_AnyOwner{get;set;}
		public string Contact_GroupChange{get;set;}
		public string Contact_GroupDelete{get;set;}
		public string DupMerge_Contact{get;set;}
		public string DupMerge_MultipleContacts{get;set;}
		public string ExportData{get;set;}
		public string ImportData{get;set;}
		public string Category_Modify{get;set;}
		public string Fields_ManageCustom{get;set;}
		public string Fields_ManageStandard{get;set;}
		public string KeyFolders_ManageFirm{get;set;}
		public string MailingLists_ManageFirm{get;set;}
		public string Folders_ManagePublic{get;set;}
		public string Folders_ManageShared{get;set;}
		public string Folders_ViewAllMyPhoneBook { get; set; }
	}
}
