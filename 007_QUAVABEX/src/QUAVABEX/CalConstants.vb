Namespace QUAVABEX
''' <summary>
''' Appointment status codes, in the order of the status list and the server's status numbers.
''' </summary>
Public Enum CalStatus
    NoStatus = 0
    Done = 1
    Rescheduled = 2
    Cancelled = 3
    Confirmed = 4
    Unconfirmed = 5
    NoShow = 6
End Enum

''' <summary>
''' The main form's show modes that are drawn as days (mShowMode 2 is the month and 3 the year).
''' </summary>
Public Enum DayType
    Day = 0
    Week = 1
    Column = 4
End Enum

Module CalConstants
    Public Const OA_OK As Integer = 0
    Public Const conTwipsPerPt As Integer = 20
End Module

''' <summary>
''' The success codes some calls compare DoAction's result with: GenericBase.DoAction returns 0
''' for a good reply (-201 or -202 otherwise).
''' </summary>
Public NotInheritable Class ApiHttpHelper
    Public Enum ApiHttpError
        None = 0
    End Enum
End Class
End Namespace

Namespace OaApiClient
Public NotInheritable Class HttpClientBase
    Public Enum HttpError
        Success = 0
    End Enum
End Class

Public NotInheritable Class ApiHttpClient
    Public Enum CApiResult
        cnOK = 0
    End Enum
End Class
End Namespace
