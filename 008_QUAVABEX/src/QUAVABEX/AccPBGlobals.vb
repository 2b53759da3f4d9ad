Namespace QUAVABEX
''' <summary>
''' Holds the shared phone book user settings. It is Nothing until assigned.
''' </summary>
Module AccPBGlobals
   'Globale Objekte und Konstanten
   Public gPBUserSettings As AccPBUserSettingsNet

End Module
End Namespace
