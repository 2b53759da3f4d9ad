' Carries every setting a merge run needs in one object with property access. These cover the
' document type, the data file format and location, the output destination and record range, and
' per-document contact, phone and address options. They also cover copy and tracking options and
' global address formatting. The constructor runs Class_Initialize_Renamed to put every field in a
' known state: both enum types start at Invalid, output goes to Document, strings are empty, flags
' are false and counts are 0. Three enum setters check the value against a numeric range and keep
' the old value when it falls outside, while every other setter stores whatever it is given.
Namespace QUAVABEX
Public Class AccMenuMergeDataSettings
    'document settings
    Private mlDocFormatType As AccMenuConstants.DocFormatType_Enum

    'data file settings
    Private mlDataFileFormat As AccMenuConstants.DataFileFormat_Enum
    ''' <summary>
    ''' Empty after construction until a caller sets it, and never checked against the file system
    ''' here.
    ''' </summary>
    Private msDataFile As String         'path and filename of data file
    Private msDataFilePrefix As String   'used when record selection is being performed using an external table

    'output destination settings
    Private mbIsQuick As Boolean
    Private mbIsNoContact As Boolean
    ''' <summary>
    ''' Changed only through SendOutputTo, whose range check keeps it between Document and Email in
    ''' enum order. It starts as Document.
    ''' </summary>
    Private mlSendOutputTo As AccMenuConstants.SendOutputTo_Enum
    ''' <summary>
    ''' The range bounds are stored as given and both start at 0. Nothing here checks that the start
    ''' is at most the end or that either bound is positive.
    ''' </summary>
    Private mlRangeStart As Integer
    Private mlRangeEnd As Integer

    'document options
    Private msDocContactName As String
    Private msDocSalutation As String
    ''' <summary>
    ''' No lower bound is enforced, so a negative value passes through unchanged.
    ''' </summary>
    Private mlDocInsertBlankCount As Integer
    Private mbUsePostalReg As Boolean
    Private mbUseBarCode As Boolean
    Private mbDocUseContactName As Boolean
    Private mbDocUseContactPosition As Boolean
    Private mbDocUseContactCompany As Boolean
    Private mbDocUseContactDept As Boolean
    Private mbDocUseUpperName As Boolean
    Private mbDocPhoneStyleIsRange As Boolean
    ''' <summary>
    ''' The phone and address counts and the address index are plain integers with no range checks,
    ''' and all start at 0.
    ''' </summary>
    Private mlDocPhonesPerRecord As Integer
    Private mlDocPhoneCountMax As Integer
    Private mlDocAddressIndex As Integer
    Private mlDocAddressCountMax As Integer

    'miscellaneous options
    Private mlCopyContactCount As Integer
    Private mbIsTrackLog As Boolean
    Private msTrackText As String

    'global options
    Private msCSZFormat As String
    ''' <summary>
    ''' The global options start empty or false like the other fields, and their setters accept any
    ''' value, Nothing included.
    ''' </summary>
    Private msDefaultCountry As String
    Private mbUseNameTitle As Boolean


    ''' <summary>
    ''' Stores the value as given, Nothing included, and makes no check on the path.
    ''' </summary>
    Public Property DataFile() As String
        Get
            Return msDataFile
        End Get
        Set(ByVal Value As String)
            msDataFile = Value
        End Set
    End Property  'DataFile() As String

    Public Property DataFilePrefix() As String
        Get
            Return msDataFilePrefix
        End Get
        Set(ByVal Value As String)
            msDataFilePrefix = Value
        End Set
    End Property  'DataFilePrefix() As String

    Public Property IsQuick() As Boolean
        Get
            Return mbIsQuick
        End Get
        Set(ByVal Value As Boolean)
            mbIsQuick = Value
        End Set
    End Property  'IsQuick() As Boolean (property)

    Public Property IsNoContact() As Boolean
        Get
            Return mbIsNoContact
        End Get
        Set(ByVal Value As Boolean)
            mbIsNoContact = Value
        End Set
    End Property  'IsNoContact() As Boolean (property)

    ''' <summary>
    ''' Get returns the last accepted value, which is Document if no value has been accepted yet.
    ''' </summary>
    Public Property SendOutputTo() As AccMenuConstants.SendOutputTo_Enum
        Get
            Return mlSendOutputTo
        End Get
        Set(ByVal Value As AccMenuConstants.SendOutputTo_Enum)
            ' An out-of-range value is dropped without raising any error, so callers cannot tell
            ' that it was refused.
            On Error Resume Next
            ' The check relies on the enum's numeric order. Only values from Document through
            ' Email inclusive are stored, so an undefined integer cast to the enum leaves the
            ' previous destination in place.
            If Value >= AccMenuConstants.SendOutputTo_Enum.Document AndAlso Value <= AccMenuConstants.SendOutputTo_Enum.Email Then
                mlSendOutputTo = Value
            End If
        End Set
    End Property  'SendOutputTo() As AccMenuConstants.SendOutputTo_Enum

    ''' <summary>
    ''' RangeStart and RangeEnd are independent and can be set in either order.
    ''' </summary>
    Public Property RangeStart() As Integer
        Get
            Return mlRangeStart
        End Get
        Set(ByVal Value As Integer)
            mlRangeStart = Value
        End Set
    End Property  'RangeStart() As Integer (property)

    Public Property RangeEnd() As Integer
        Get
            Return mlRangeEnd
        End Get
        Set(ByVal Value As Integer)
            mlRangeEnd = Value
        End Set
    End Property  'RangeEnd() As Integer (property)

    Public Property DocFormatType() As AccMenuConstants.DocFormatType_Enum
        Get
            Return mlDocFormatType
        End Get
        Set(ByVal Value As AccMenuConstants.DocFormatType_Enum)
            ' Accepts values from Disabled through Report inclusive by numeric value and ignores
            ' others without an error. The Invalid default is assigned straight to the field by
            ' Class_Initialize_Renamed, not through this setter.
            If Value >= AccMenuConstants.DocFormatType_Enum.Disabled AndAlso Value <= AccMenuConstants.DocFormatType_Enum.Report Then
                mlDocFormatType = Value
            End If
        End Set
    End Property  'DocFormatType() As AccMenuConstants.DocFormatType_Enum

    Public ReadOnly Property IsDocFormatTypeInvalid() As Boolean
        Get
            ' True right after construction, because the field starts at Invalid.
            Return mlDocFormatType = AccMenuConstants.DocFormatType_Enum.Invalid
        End Get
    End Property  'IsDocFormatTypeInvalid() As Boolean (read-only property)

    Public ReadOnly Property IsDocFormatTypeDisabled() As Boolean
        Get
            Return mlDocFormatType = AccMenuConstants.DocFormatType_Enum.Disabled
        End Get
    End Property  'IsDocFormatTypeDisabled() As Boolean (read-only property)

    ''' <summary>
    ''' Each of these type checks compares the stored type with a single enum member.
    ''' </summary>
    Public ReadOnly Property IsDocFormatTypeLetter() As Boolean
        Get
            Return mlDocFormatType = AccMenuConstants.DocFormatType_Enum.Letter
        End Get
    End Property  'IsDocFormatTypeLetter() As Boolean (read-only property)

    Public ReadOnly Property IsDocFormatTypeLabel() As Boolean
        Get
            Return mlDocFormatType = AccMenuConstants.DocFormatType_Enum.Label
        End Get
    End Property  'IsDocFormatTypeLabel() As Boolean (read-only property)

    Public ReadOnly Property IsDocFormatTypeEnvelope() As Boolean
        Get
            Return mlDocFormatType = AccMenuConstants.DocFormatType_Enum.Envelope
        End Get
    End Property  'IsDocFormatTypeEnvelope() As Boolean (read-only property)

    Public ReadOnly Property IsDocFormatTypeForm() As Boolean
        Get
            Return mlDocFormatType = AccMenuConstants.DocFormatType_Enum.Form
        End Get
    End Property  'IsDocFormatTypeForm() As Boolean (read-only property)

    Public ReadOnly Property IsDocFormatTypeReport() As Boolean
        Get
            Return mlDocFormatType = AccMenuConstants.DocFormatType_Enum.Report
        End Get
    End Property  'IsDocFormatTypeReport() As Boolean (read-only property)

    Public Property DataFileFormat() As AccMenuConstants.DataFileFormat_Enum
        Get
            Return mlDataFileFormat
        End Get
        Set(ByVal Value As AccMenuConstants.DataFileFormat_Enum)
            ' This range starts at Invalid, so a caller can set Invalid back explicitly. Values
            ' outside Invalid through RTF are dropped silently.
            If Value >= AccMenuConstants.DataFileFormat_Enum.Invalid AndAlso Value <= AccMenuConstants.DataFileFormat_Enum.RTF Then
                mlDataFileFormat = Value
            End If
        End Set
    End Property  'DataFileFormat() As AccMenuConstants.DataFileFormat_Enum

    Public ReadOnly Property IsDataFileFormatInvalid() As Boolean
        Get
            ' True right after construction, because the field starts at Invalid.
            Return mlDataFileFormat = AccMenuConstants.DataFileFormat_Enum.Invalid
        End Get
    End Property  'IsDataFileFormatInvalid() As Boolean (read-only property)

    Public ReadOnly Property IsDataFileFormatComma() As Boolean
        Get
            Return mlDataFileFormat = AccMenuConstants.DataFileFormat_Enum.Comma
        End Get
    End Property  'IsDataFileFormatComma() As Boolean (read-only property)

    Public ReadOnly Property IsDataFileFormatTab() As Boolean
        Get
            Return mlDataFileFormat = AccMenuConstants.DataFileFormat_Enum.Tab
        End Get
    End Property  'IsDataFileFormatTab() As Boolean (read-only property)

    Public ReadOnly Property IsDataFileFormatWP60() As Boolean
        Get
            Return mlDataFileFormat = AccMenuConstants.DataFileFormat_Enum.WP60
        End Get
    End Property  'IsDataFileFormatWP60() As Boolean (read-only property)

    Public ReadOnly Property IsDataFileFormatRTF() As Boolean
        Get
            Return mlDataFileFormat = AccMenuConstants.DataFileFormat_Enum.RTF
        End Get
    End Property  'IsDataFileFormatRTF() As Boolean (read-only property)

    ''' <summary>
    ''' The output checks are functions rather than properties, but like the format checks they each
    ''' compare the stored destination with one member.
    ''' </summary>
    Public Function IsSendOutputToDocument() As Boolean
        Return mlSendOutputTo = AccMenuConstants.SendOutputTo_Enum.Document
    End Function  'IsSendOutputToDocument() As Boolean

    Public Function IsSendOutputToDefaultPrinter() As Boolean
        Return mlSendOutputTo = AccMenuConstants.SendOutputTo_Enum.DefaultPrinter
    End Function  'IsSendOutputToDefaultPrinter() As Boolean

    Public Function IsSendOutputToOtherPrinter() As Boolean
        Return mlSendOutputTo = AccMenuConstants.SendOutputTo_Enum.OtherPrinter
    End Function  'IsSendOutputToOtherPrinter() As Boolean

    Public Function IsSendOutputToEmail() As Boolean
        Return mlSendOutputTo = AccMenuConstants.SendOutputTo_Enum.Email
    End Function  'IsSendOutputToEmail() As Boolean

    ''' <summary>
    ''' Sets every field to its default. It is called only from New, so calling it anywhere else
    ''' would wipe every setting a caller had made.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        On Error Resume Next
        ' Both enum fields are set straight to Invalid, bypassing the range-checked setters.
        mlDocFormatType = AccMenuConstants.DocFormatType_Enum.Invalid
        mlDataFileFormat = AccMenuConstants.DataFileFormat_Enum.Invalid
        msDataFile = ""
        msDataFilePrefix = ""
        mbIsQuick = False
        mbIsNoContact = False
        ' Output defaults to Document, the low end of the range that SendOutputTo accepts.
        mlSendOutputTo = AccMenuConstants.SendOutputTo_Enum.Document
        mlRangeStart = 0
        mlRangeEnd = 0
        msDocContactName = ""
        msDocSalutation = ""
        mlDocInsertBlankCount = 0
        mbUsePostalReg = False
        mbUseBarCode = False
        mbDocUseContactName = False
        mbDocUseContactPosition = False
        mbDocUseContactCompany = False
        mbDocUseContactDept = False
        mbDocUseUpperName = False
        mbDocPhoneStyleIsRange = False
        mlDocPhonesPerRecord = 0
        mlDocPhoneCountMax = 0
        mlDocAddressIndex = 0
        mlDocAddressCountMax = 0
        mlCopyContactCount = 0
        mbIsTrackLog = False
        msTrackText = ""
        msCSZFormat = ""
        msDefaultCountry = ""
        mbUseNameTitle = False
    End Sub  'Class_Initialize_Renamed()

    ''' <summary>
    ''' Runs the default setup before any property can be read, so the string getters return ""
    ''' rather than Nothing until a value is set.
    ''' </summary>
    Public Sub New()
        Class_Initialize_Renamed()
    End Sub  'New()

    ''' <summary>
    ''' The contact name and salutation are stored as given, with no trimming.
    ''' </summary>
    Public Property DocContactName() As String
        Get
            Return msDocContactName
        End Get
        Set(ByVal Value As String)
            msDocContactName = Value
        End Set
    End Property  'DocContactName() As String

    Public Property DocSalutation() As String
        Get
            Return msDocSalutation
        End Get
        Set(ByVal Value As String)
            msDocSalutation = Value
        End Set
    End Property  'DocSalutation() As String

    ''' <summary>
    ''' Any integer is accepted, and 0 is the default.
    ''' </summary>
    Public Property DocInsertBlankCount() As Integer
        Get
            Return mlDocInsertBlankCount
        End Get
        Set(ByVal Value As Integer)
            mlDocInsertBlankCount = Value
        End Set
    End Property  'DocInsertBlankCount() As Integer

    Public Property UsePostalReg() As Boolean
        Get
            Return mbUsePostalReg
        End Get
        Set(ByVal Value As Boolean)
            mbUsePostalReg = Value
        End Set
    End Property  'UsePostalReg() As Boolean

    Public Property UseBarCode() As Boolean
        Get
            Return mbUseBarCode
        End Get
        Set(ByVal Value As Boolean)
            mbUseBarCode = Value
        End Set
    End Property  'UseBarCode() As Boolean

    Public Property DocUseContactName() As Boolean
        Get
            Return mbDocUseContactName
        End Get
        Set(ByVal Value As Boolean)
            mbDocUseContactName = Value
        End Set
    End Property  'DocUseContactName() As Boolean

    Public Property DocUseContactPosition() As Boolean
        Get
            Return mbDocUseContactPosition
        End Get
        Set(ByVal Value As Boolean)
            mbDocUseContactPosition = Value
        End Set
    End Property  'DocUseContactPosition() As Boolean

    Public Property DocUseContactCompany() As Boolean
        Get
            Return mbDocUseContactCompany
        End Get
        Set(ByVal Value As Boolean)
            mbDocUseContactCompany = Value
        End Set
    End Property  'DocUseContactCompany() As Boolean

    Public Property DocUseContactDept() As Boolean
        Get
            Return mbDocUseContactDept
        End Get
        Set(ByVal Value As Boolean)
            mbDocUseContactDept = Value
        End Set
    End Property  'DocUseContactDept() As Boolean

    Public Property DocUseUpperName() As Boolean
        Get
            Return mbDocUseUpperName
        End Get
        Set(ByVal Value As Boolean)
            mbDocUseUpperName = Value
        End Set
    End Property  'DocUseUpperName() As Boolean

    ''' <summary>
    ''' Stored independently of the phone counts, and nothing here keeps this flag consistent with
    ''' DocPhonesPerRecord or DocPhoneCountMax.
    ''' </summary>
    Public Property DocPhoneStyleIsRange() As Boolean
        Get
            Return mbDocPhoneStyleIsRange
        End Get
        Set(ByVal Value As Boolean)
            mbDocPhoneStyleIsRange = Value
        End Set
    End Property  'DocPhoneStyleIsRange() As Boolean

    ''' <summary>
    ''' Accepts any integer, including 0 and negative values.
    ''' </summary>
    Public Property DocPhonesPerRecord() As Integer
        Get
            Return mlDocPhonesPerRecord
        End Get
        Set(ByVal Value As Integer)
            mlDocPhonesPerRecord = Value
        End Set
    End Property  'DocPhonesPerRecord() As Integer

    Public Property DocPhoneCountMax() As Integer
        Get
            Return mlDocPhoneCountMax
        End Get
        Set(ByVal Value As Integer)
            mlDocPhoneCountMax = Value
        End Set
    End Property  'DocPhoneCountMax() As Integer

    ''' <summary>
    ''' The index is not checked against DocAddressCountMax, so a value above the maximum is stored
    ''' as it is.
    ''' </summary>
    Public Property DocAddressIndex() As Integer
        Get
            Return mlDocAddressIndex
        End Get
        Set(ByVal Value As Integer)
            mlDocAddressIndex = Value
        End Set
    End Property  'DocAddressIndex() As Integer

    Public Property DocAddressCountMax() As Integer
        Get
            Return mlDocAddressCountMax
        End Get
        Set(ByVal Value As Integer)
            mlDocAddressCountMax = Value
        End Set
    End Property  'DocAddressCountMax() As Integer

    ''' <summary>
    ''' Starts at 0 and accepts any integer.
    ''' </summary>
    Public Property CopyContactCount() As Integer
        Get
            Return mlCopyContactCount
        End Get
        Set(ByVal Value As Integer)
            mlCopyContactCount = Value
        End Set
    End Property  'CopyContactCount() As Integer

    ''' <summary>
    ''' IsTrackLog and TrackText are independent, so setting the text does not turn tracking on.
    ''' </summary>
    Public Property IsTrackLog() As Boolean
        Get
            Return mbIsTrackLog
        End Get
        Set(ByVal Value As Boolean)
            mbIsTrackLog = Value
        End Set
    End Property  'IsTrackLog() As Boolean

    Public Property TrackText() As String
        Get
            Return msTrackText
        End Get
        Set(ByVal Value As String)
            msTrackText = Value
        End Set
    End Property  'TrackText() As String

    ''' <summary>
    ''' Stored verbatim, and no parsing of the format string happens here.
    ''' </summary>
    Public Property CSZFormat() As String
        Get
            Return msCSZFormat
        End Get
        Set(ByVal Value As String)
            msCSZFormat = Value
        End Set
    End Property  'CSZFormat() As String

    ''' <summary>
    ''' Starts empty, and no default country is filled in.
    ''' </summary>
    Public Property DefaultCountry() As String
        Get
            Return msDefaultCountry
        End Get
        Set(ByVal Value As String)
            msDefaultCountry = Value
        End Set
    End Property  'DefaultCountry() As String

    ''' <summary>
    ''' Starts false and is changed only through this setter.
    ''' </summary>
    Public Property UseNameTitle() As Boolean
        Get
            Return mbUseNameTitle
        End Get
        Set(ByVal Value As Boolean)
            mbUseNameTitle = Value
        End Set
    End Property  'UseNameTitle() As Boolean
End Class
End Namespace
