' Interprets the user-level and contact-access codes held in UserRights, exposes those same codes
' as named values, and copies PBRights. For each of the two codes, the Is predicates split every
' integer: 1 to 4 each map to one named predicate. Every other value, including 0 and out-of-range
' numbers, falls to the Standard or Public predicate, which matches UserLevelStandard and
' ContactAccessPublic returning 0.
Namespace QUAVABEX
Public NotInheritable Class ApiRights

  Public Shared Function IsUserLevelStandard(ByVal obj As DorvaZa.Rights.UserRights) As Boolean
    ' Standard is the catch-all: UserLevel 0, -1 or 7 all return True here, so exactly one
    ' user-level predicate holds for any value.
    Return (obj.UserLevel <= 0 OrElse obj.UserLevel > 4)
  End Function

  Public Shared Function IsUserLevelReadOnly(ByVal obj As DorvaZa.Rights.UserRights) As Boolean
    ' Each predicate reads the property directly, so obj must not be Nothing.
    Return obj.UserLevel = 1
  End Function

  Public Shared Function IsUserLevelPower(ByVal obj As DorvaZa.Rights.UserRights) As Boolean
    Return obj.UserLevel = 2
  End Function

  Public Shared Function IsUserLevelMaxRights(ByVal obj As DorvaZa.Rights.UserRights) As Boolean
    Return obj.UserLevel = 3
  End Function

  Public Shared Function IsUserLevelCustom(ByVal obj As DorvaZa.Rights.UserRights) As Boolean
    Return obj.UserLevel = 4
  End Function

  '============================================================================================================
  '============================================================================================================
  '============================================================================================================

  Public Shared Function UserLevelStandard() As Integer
    ' 0 is a value IsUserLevelStandard accepts, and that predicate also accepts negatives and
    ' anything above 4.
    Return 0
  End Function

  Public Shared Function UserLevelReadOnly() As Integer
    Return 1
  End Function

  Public Shared Function UserLevelPower() As Integer
    Return 2
  End Function

  Public Shared Function UserLevelMaxRights() As Integer
    Return 3
  End Function

  Public Shared Function UserLevelCustom() As Integer
    Return 4
  End Function

  '============================================================================================================
  '============================================================================================================
  '============================================================================================================

  Public Shared Function IsContactAccessOwner(ByVal obj As DorvaZa.Rights.UserRights) As Boolean
    ' Owner is 1 here, not 0, because 0 belongs to Public, whose predicate below also takes every
    ' value outside 1 to 4.
    Return obj.ContactAccessDefault = 1
  End Function

  Public Shared Function IsContactAccessProxy(ByVal obj As DorvaZa.Rights.UserRights) As Boolean
    Return obj.ContactAccessDefault = 2
  End Function

  Public Shared Function IsContactAccessPublicReadOnlyInfo(ByVal obj As DorvaZa.Rights.UserRights) As Boolean
    Return obj.ContactAccessDefault = 3
  End Function

  Public Shared Function IsContactAccessPublicReadOnlyAll(ByVal obj As DorvaZa.Rights.UserRights) As Boolean
    Return obj.ContactAccessDefault = 4
  End Function

  Public Shared Function IsContactAccessPublic(ByVal obj As DorvaZa.Rights.UserRights) As Boolean
    ' Like IsUserLevelStandard, this is a catch-all: ContactAccessDefault 0, -3 or 9 all count as
    ' Public.
    Return (obj.ContactAccessDefault <= 0 OrElse obj.ContactAccessDefault > 4)
  End Function

  '============================================================================================================
  '============================================================================================================
  '============================================================================================================

  Public Shared Function ContactAccessOwner() As Integer
    ' Contact-access codes 1 to 4 match the values tested by the IsContactAccess predicates above.
    Return 1
  End Function

  Public Shared Function ContactAccessProxy() As Integer
    Return 2
  End Function

  Public Shared Function ContactAccessPublicReadOnlyInfo() As Integer
    Return 3
  End Function

  Public Shared Function ContactAccessPublicReadOnlyAll() As Integer
    Return 4
  End Function

  Public Shared Function ContactAccessPublic() As Integer
    ' Returns 0 so that a value written back falls inside IsContactAccessPublic's catch-all range.
    Return 0
  End Function

  '============================================================================================================
  '============================================================================================================
  '============================================================================================================

  Public Shared Sub CopyPBRights(ByVal CopyTo As DorvaZa.Rights.PBRights,
                                 ByVal CopyFrom As DorvaZa.Rights.PBRights)
    ' Copies each listed property onto the existing CopyTo object instead of creating a new one,
    ' so every holder of a reference to CopyTo sees the new values. Both arguments must be
    ' non-Nothing, and any PBRights property not listed here keeps its old value in CopyTo.
    CopyTo.UserLevel = CopyFrom.UserLevel
    CopyTo.Contact_CreateNew = CopyFrom.Contact_CreateNew
    CopyTo.Contact_Edit = CopyFrom.Contact_Edit
    CopyTo.Contact_SetAccess = CopyFrom.Contact_SetAccess
    CopyTo.ContactDelete_OwnerOrProxy = CopyFrom.ContactDelete_OwnerOrProxy
    CopyTo.ContactOwner_AssignAny = CopyFrom.ContactOwner_AssignAny
    CopyTo.ContactDelete_AnyOwner = CopyFrom.ContactDelete_AnyOwner
    CopyTo.Contact_GroupChange = CopyFrom.Contact_GroupChange
    CopyTo.Contact_GroupDelete = CopyFrom.Contact_GroupDelete
    CopyTo.DupMerge_Contact = CopyFrom.DupMerge_Contact
    CopyTo.DupMerge_MultipleContacts = CopyFrom.DupMerge_MultipleContacts
    CopyTo.ExportData = CopyFrom.ExportData
    CopyTo.ImportData = CopyFrom.ImportData
    CopyTo.Category_Modify = CopyFrom.Category_Modify
    CopyTo.Fields_ManageCustom = CopyFrom.Fields_ManageCustom
    CopyTo.Fields_ManageStandard = CopyFrom.Fields_ManageStandard
    CopyTo.KeyFolders_ManageFirm = CopyFrom.KeyFolders_ManageFirm
    CopyTo.MailingLists_ManageFirm = CopyFrom.MailingLists_ManageFirm
    CopyTo.Folders_ManagePublic = CopyFrom.Folders_ManagePublic
    CopyTo.Folders_ManageShared = CopyFrom.Folders_ManageShared
    CopyTo.Folders_ViewAllMyPhoneBook = CopyFrom.Folders_ViewAllMyPhoneBook
  End Sub


End Class
End Namespace
