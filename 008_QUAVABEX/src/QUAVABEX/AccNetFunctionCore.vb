' Declares gUserCache, one module-level field; nothing here assigns it.
Namespace QUAVABEX
Module AccNetFunctionCore
   Public gUserCache As AccNetCacheUsersNet

End Module
End Namespace
