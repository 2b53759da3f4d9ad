Namespace QUAVABEX
''' <summary>
''' Holds the choices for a merge run: where output goes, printer and email settings, and the
''' contact range. The constructor sets the defaults.
''' </summary>
Public Class AccMenuMergeOptions
    Private msErrorDescription As String
    Private mbIsQuick As Boolean
    ''' <summary>
    ''' Written by the SendOutputTo property setter and by the four SendOutputToX methods, and read
    ''' by the four IsSendOutputToX tests, so all of them share this one destination value.
    ''' </summary>
    Private mlSendOutputTo As AccMenuConstants.SendOutputTo_Enum
    Private msPrinterDeviceName As String
    Private msEmailSubject As String
    Private mbEmailAsAttachment As Boolean
    Private mlTotalContactCount As Integer
    Private mbRangeIsSelect As Boolean
    Private mlRangeStart As Integer
    Private mlRangeEnd As Integer
    ''' <summary>
    ''' Stored apart from RangeStart and RangeEnd: no code in this class computes it from them or
    ''' updates it when they change, so a caller that changes one must keep the others in step
    ''' itself.
    ''' </summary>
    Private mlRangeSize As Integer
    Private mbCanEmailMerge As Boolean
    Private mbCanEmailSubject As Boolean
    Private mbCanEmailAsAttachment As Boolean

    ''' <summary>
    ''' Only stored and returned here; nothing in this class sets it.
    ''' </summary>
    Public Property ErrorDescription() As String
        Get
            ErrorDescription = msErrorDescription
        End Get
        Set(ByVal vNewValue As String)
            msErrorDescription = vNewValue
        End Set
    End Property

    Public Property IsQuick() As Boolean
        Get
            IsQuick = mbIsQuick
        End Get
        Set(ByVal vNewValue As Boolean)
            mbIsQuick = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' The compiler supplies the backing field for this property and NoPrinterOther. They have no
    ''' range check or link to SendOutputTo, and the initializer resets both to False.
    ''' </summary>
    Public Property NoPrinterDefault As Boolean

    Public Property NoPrinterOther As Boolean

    Public Property SendOutputTo() As AccMenuConstants.SendOutputTo_Enum
        Get
            SendOutputTo = mlSendOutputTo
        End Get
        Set(ByVal vNewValue As AccMenuConstants.SendOutputTo_Enum)
            ' Values outside 0 to 3 are ignored and the previous destination is kept, with no
            ' error raised. The SendOutputToX methods below set the field directly, without this
            ' check.
            On Error Resume Next
            ' The bounds are written as numbers rather than enum members, so they do not follow
            ' changes to SendOutputTo_Enum. For example, assigning 7 when the destination is
            ' Document leaves IsSendOutputToDocument returning True.
            If CInt(vNewValue) >= 0 And CInt(vNewValue) <= 3 Then
                mlSendOutputTo = vNewValue
            End If
        End Set
    End Property

    Public Property PrinterDeviceName() As String
        Get
            PrinterDeviceName = msPrinterDeviceName
        End Get
        Set(ByVal vNewValue As String)
            msPrinterDeviceName = vNewValue
        End Set
    End Property

    Public Property EmailSubject() As String
        Get
            EmailSubject = msEmailSubject
        End Get
        Set(ByVal vNewValue As String)
            msEmailSubject = vNewValue
        End Set
    End Property

    Public Property EmailAsAttachment() As Boolean
        Get
            EmailAsAttachment = mbEmailAsAttachment
        End Get
        Set(ByVal vNewValue As Boolean)
            mbEmailAsAttachment = vNewValue
        End Set
    End Property

    Public Property TotalContactCount() As Integer
        Get
            TotalContactCount = mlTotalContactCount
        End Get
        Set(ByVal vNewValue As Integer)
            mlTotalContactCount = vNewValue
        End Set
    End Property

    Public Property RangeIsSelect() As Boolean
        Get
            RangeIsSelect = mbRangeIsSelect
        End Get
        Set(ByVal vNewValue As Boolean)
            mbRangeIsSelect = vNewValue
        End Set
    End Property

    Public Property RangeStart() As Integer
        Get
            RangeStart = mlRangeStart
        End Get
        Set(ByVal vNewValue As Integer)
            ' No check ties RangeStart to RangeEnd or TotalContactCount, so a start above the end
            ' or beyond the contact count is stored as given.
            mlRangeStart = vNewValue
        End Set
    End Property

    Public Property RangeEnd() As Integer
        Get
            RangeEnd = mlRangeEnd
        End Get
        Set(ByVal vNewValue As Integer)
            mlRangeEnd = vNewValue
        End Set
    End Property

    Public Property RangeSize() As Integer
        Get
            RangeSize = mlRangeSize
        End Get
        Set(ByVal vNewValue As Integer)
            mlRangeSize = vNewValue
        End Set
    End Property

    Public Property CanEmailMerge() As Boolean
        Get
            CanEmailMerge = mbCanEmailMerge
        End Get
        Set(ByVal vNewValue As Boolean)
            ' The three CanEmail flags are only stored. SendOutputToEmail and the EmailSubject and
            ' EmailAsAttachment setters do not consult them, so callers must check them before
            ' choosing email.
            mbCanEmailMerge = vNewValue
        End Set
    End Property

    Public Property CanEmailSubject() As Boolean
        Get
            CanEmailSubject = mbCanEmailSubject
        End Get
        Set(ByVal vNewValue As Boolean)
            mbCanEmailSubject = vNewValue
        End Set
    End Property

    Public Property CanEmailAsAttachment() As Boolean
        Get
            CanEmailAsAttachment = mbCanEmailAsAttachment
        End Get
        Set(ByVal vNewValue As Boolean)
            mbCanEmailAsAttachment = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' These four setters and the matching IsSendOutputToX tests are the typed way to pick and
    ''' check the destination.
    ''' </summary>
    Public Sub SendOutputToDocument()

        mlSendOutputTo = AccMenuConstants.SendOutputTo_Enum.Document

    End Sub

    Public Sub SendOutputToDefaultPrinter()

        mlSendOutputTo = AccMenuConstants.SendOutputTo_Enum.DefaultPrinter

    End Sub

    Public Sub SendOutputToOtherPrinter()

        mlSendOutputTo = AccMenuConstants.SendOutputTo_Enum.OtherPrinter

    End Sub

    Public Sub SendOutputToEmail()

        mlSendOutputTo = AccMenuConstants.SendOutputTo_Enum.Email

    End Sub

    Public Function IsSendOutputToDocument() As Boolean

        ' All four tests compare the same field, so at most one of them returns True at a time.
        IsSendOutputToDocument = (mlSendOutputTo = AccMenuConstants.SendOutputTo_Enum.Document)

    End Function

    Public Function IsSendOutputToDefaultPrinter() As Boolean

        IsSendOutputToDefaultPrinter = (mlSendOutputTo = AccMenuConstants.SendOutputTo_Enum.DefaultPrinter)

    End Function

    Public Function IsSendOutputToOtherPrinter() As Boolean

        IsSendOutputToOtherPrinter = (mlSendOutputTo = AccMenuConstants.SendOutputTo_Enum.OtherPrinter)

    End Function

    Public Function IsSendOutputToEmail() As Boolean

        IsSendOutputToEmail = (mlSendOutputTo = AccMenuConstants.SendOutputTo_Enum.Email)

    End Function

    ''' <summary>
    ''' Defaults: output goes to a document, nothing is emailed or sent to a printer, and the range
    ''' is 1 to 1 with a size of 100.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()

        ' With errors resumed, a failed assignment would be skipped silently and the ones after it
        ' would still run.
        On Error Resume Next

        mbIsQuick = False
        ' After construction IsSendOutputToDocument returns True until another destination is
        ' chosen.
        mlSendOutputTo = AccMenuConstants.SendOutputTo_Enum.Document
        ' Strings start as empty text rather than Nothing, so callers can read PrinterDeviceName
        ' and EmailSubject without a null check.
        msPrinterDeviceName = ""

        msEmailSubject = ""

        mbEmailAsAttachment = False

        mlTotalContactCount = 0
        mbRangeIsSelect = False
        ' The range starts at 1, not 0, so RangeStart and RangeEnd are treated as 1-based here.
        mlRangeStart = 1
        mlRangeEnd = 1
        ' This default does not follow from the 1 to 1 range above; the two are set independently.
        mlRangeSize = 100


        ' Both properties would already be False by default; setting them here keeps every default
        ' in one place.
        NoPrinterDefault = False
        NoPrinterOther = False
        mbCanEmailMerge = False
        mbCanEmailSubject = False
        mbCanEmailAsAttachment = False

    End Sub
    Public Sub New()
        MyBase.New()
        ' The defaults are only applied through this call. Without it the fields keep their .NET
        ' defaults, so RangeStart and RangeEnd would read 0 instead of 1 and the strings would be
        ' Nothing instead of empty.
        Class_Initialize_Renamed()
    End Sub
End Class
End Namespace
