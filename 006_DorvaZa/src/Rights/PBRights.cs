namespace DorvaZa.Rights
{
	/*
	 * The results of GetLevels is four sets of rights that can be assigned.  They are:
	 * * ReadonlyRights, StandardRights, PowerRights, MaxRights
	 * 
	 * Each rights has boolean properties that represents the value of access.
	 */
	public class PBRights
	{
		/// <summary>
		/// UserLevel is an int that identifies the level. Every bool below has a same-named string
		/// in PBRightsText, and the two classes have to stay in step property for property. A new
		/// instance leaves all flags false, which grants no rights until they are set.
		/// </summary>
		public int UserLevel { get; set; }
		public bool Contact_CreateNew{get;set;}
		public bool Contact_Edit{get;set;}
		public bool Contact_SetAccess{get;set;}
		public bool ContactDelete_OwnerOrProxy{get;set;}
		public bool ContactOwner_AssignAny{get;set;}
		public bool ContactDelete_AnyOwner{get;set;}
		public bool Contact_GroupChange{get;set;}
		public bool Contact_GroupDelete{get;set;}
		public bool DupMerge_Contact{get;set;}
		public bool DupMerge_MultipleContacts{get;set;}
		public bool ExportData{get;set;}
		public bool ImportData{get;set;}
		public bool Category_Modify{get;set;}
		public bool Fields_ManageCustom{get;set;}
		public bool Fields_ManageStandard{get;set;}
		public bool KeyFolders_ManageFirm{get;set;}
		public bool MailingLists_ManageFirm{get;set;}
		public bool Folders_ManagePublic{get;set;}
		public bool Folders_ManageShared{get;set;}
		public bool Folders_ViewAllMyPhoneBook { get; set; }
	}
}
