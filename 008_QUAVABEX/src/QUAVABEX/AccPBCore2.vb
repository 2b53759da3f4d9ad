Namespace QUAVABEX
Module AccPBCore2
   'Projektbezogene Konstanten
#Region " Projektbezogene Konstanten"
   ''' <summary>
   ''' Folder and MyOtherFolders both map to the image key "Folder".
   ''' </summary>
   Public Const accPBFolderImage_Folder As String = "Folder"
   Public Const accPBFolderImage_List As String = "Standard"
   Public Const accPBFolderImage_KeyFolderFirm As String = "KeyFirm"
   Public Const accPBFolderImage_KeyFolderUser As String = "KeyUser"
   Public Const accPBFolderImage_KeyFolderBoth As String = "KeyBoth"
   ''' <summary>
   ''' Masks: a fixed or variable name is appended to these to build the full image key.
   ''' </summary>
   Public Const accPBFolderImage_SharedMask As String = "Shared" 'Maske, an die konstanter oder variabler Name angehángt wird
   Public Const accPBFolderImage_LinkMask As String = "Link" 'Maske, an die konstanter oder variabler Name angehángt wird
   Public Const accPBFolderImage_AllContacts As String = "Public" 'Maske, an die konstanter oder variabler Name angehángt wird
   ''' <summary>
   ''' SharedRoot and Public both use "FolderShared", so those groups show the same image.
   ''' </summary>
   Public Const accPBFolderImage_SharedRoot As String = "FolderShared"
   Public Const accPBFolderImage_Public As String = "FolderShared" ' Name des Order-images fuer die Gruppen "...
   Public Const accPBFolderImage_MyPhoneBook As String = "Phone"
   Public Const accPBFolderImage_MyOtherFolders As String = "Folder"

   ''' <summary>
   ''' Display names of the two built-in folders.
   ''' </summary>
   Public Const accPBFolderName_MyPhoneBook As String = "My Phone Book"
   Public Const accPBFolderName_AllContacts As String = "All Contacts"

#End Region


End Module
End Namespace
