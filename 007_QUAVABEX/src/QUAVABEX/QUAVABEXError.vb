Namespace QUAVABEX
''' <summary>
''' Return codes of the QUAVABEX helper classes (AccAppFinder, AccAppWindowFinder,
''' QUAVABEXPrinterSelect): 0 = success, less than 0 = error.
''' </summary>
Public Enum QUAVABEXError
    success = 0
    NotSuccessful = -1
    FindAppByExeDbNotFound = -101
    FindAppByExeNonCriticalError = -102
    FindAppByTitleNonCriticalError = -103
    FindWindowNonCriticalError = -104
    GetPrintDiaSettings = -201
    GetDefaultPrinter = -202
    GetPrinterSettings = -203
    SavePrinterSettings = -204
End Enum
End Namespace
