Namespace QUAVABEX
''' <summary>
''' Holds the shared calendar user settings. It is Nothing until something assigns it.
''' </summary>
Module AccCalGlobals
   'Global objects and constants
   Public gCalUserSettings As AccCalUserSettingsNet
   ''' <summary>
   ''' The calendar's main window, which the shared calendar code minimizes. The phone book opens
   ''' the calendar dialogs without it, so here it stays Nothing.
   ''' </summary>
   Public gCalFrm As Form

End Module
End Namespace
