' Declares a single module-level user cache field that is shared across the assembly.
Namespace QUAVABEX
Module AccNetFunctionCore

    Public gUserCache As AccNetCacheUsersNet

End Module
End Namespace
