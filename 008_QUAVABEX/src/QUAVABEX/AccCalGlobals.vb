Namespace QUAVABEX
''' <summary>
''' Holds the shared calendar user settings. It is Nothing until something assigns it.
''' </summary>
Module AccCalGlobals
   'Global objects and constants
   Public gCalUserSettings As AccCalUserSettingsNet

End Module
End Namespace
