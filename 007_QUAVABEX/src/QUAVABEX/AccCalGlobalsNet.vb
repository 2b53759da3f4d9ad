' Holds the calendar year range 1900 to 2099 and a global user-settings field.
Namespace QUAVABEX
Module AccCalGlobalsNet

    Public Const accCalYearMin As Integer = 1900
    Public Const accCalYearMax As Integer = 2099

    Public gCalUserSettings As AccCalUserSettingsNet

End Module
End Namespace
