/*
 * Result of fetching one contact for editing, inheriting its permission-denied state from
 * PermissionDeniedBase. It carries the lock state: whether a lock was requested, denied or is
 * held, who holds it and since when, and when a forced unlock becomes possible. It also carries
 * the contact's identity and ownership and its grouped sections. EditUpdateRequest has a matching
 * LockID field.
 */
using System;
using System.Collections.Generic;

namespace DorvaZa.Contact
{
	public class EditGetResult : PermissionDeniedBase
	{
		public DateTime CreateUTCDate { get; set; }
		public bool LockRequest { get; set; } = false;
		public bool LockDenied { get; set; } = false;
		public string LockedByLockID { get; set; } = "";
		public string LockedByUserName { get; set; } = "";
		public DateTime LockedByUTCDate { get; set; }
		public bool CanForceUnlockNow { get; set; } = false;
		public DateTime CanUnlockUTCDate { get; set; }
		public bool IsLocked { get; set; } = false;
		public string LockID { get; set; } = "";
		public string EntryID { get; set; } = "";
		public string OwnerUid { get; set; } = "";
		public bool IsOwnerMe { get; set; } = false;
		/// <summary>
		/// Name, Created, Rights, Access and Details start null despite their non-nullable types,
		/// while the lists below start empty, so an unfilled result has empty collections but null
		/// sections.
		/// </summary>
		public NameItem Name { get; set; } = null!;
		public CreatedItem Created { get; set; } =null!;
		public RightsItem Rights { get; set; } =null!;
		public AccessItem Access { get; set; } =null!;
		public DetailsItem Details { get; set; } =null!;
		public List<AddressItem> Addresses { get; set; } =new();
		public List<PhoneItem> Phones { get; set; } =new();
		public List<EmailItem> Emails { get; set; } =new();
		public List<WebItem> Webs { get; set; } =new();
		public string Notes { get; set; } = "";
		public string MyNotes { get; set; } = "";
		public List<CustomItem> Customs { get; set; } =new();
		public List<CatLinkItem> CatLinks { get; set; } =new();
	} // EditGetResult
}
