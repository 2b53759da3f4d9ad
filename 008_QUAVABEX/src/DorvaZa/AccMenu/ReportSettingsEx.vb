' Extends the saved report settings with run-time values for the report merge: capability flags,
' the contact total, the computed return-address and contact-name texts, and fixed phone and
' address limits. The constructor copies the saved fields, including PhoneCount, AddressCount and
' UseUpperName, from a ReportSettings instance and empties the two computed texts. The
' output-destination methods set or test the inherited SendOutputTo.
Option Explicit On
Option Infer Off
Option Strict On

Imports QUAVABEX.AccMenuConstants

Namespace DorvaZa.AccMenu
Public Class ReportSettingsEx
   Inherits ReportSettings

   ''' <summary>
   ''' Backing field for WordProcessor; the constructor does not copy it, so it keeps the enum's
   ''' default until the property is set.
   ''' </summary>
   Protected miWordProcessor As WordProcessor_Enum

   ''' <summary>
   ''' Copies each listed report setting from the given instance; the members this class declares
   ''' are left at their defaults.
   ''' </summary>
   Public Sub New(settings As ReportSettings)
      With settings
         IsQuick = .IsQuick
         DocPathAndFile = .DocPathAndFile
         UseReturnAddress = .UseReturnAddress
         ReturnAddressDesc = .ReturnAddressDesc
         SendOutputTo = .SendOutputTo
         PrinterDeviceName = .PrinterDeviceName
         EmailSubject = .EmailSubject
         EmailAsAttachment = .EmailAsAttachment
         RangeIsSelect = .RangeIsSelect
         RangeSize = .RangeSize
         RangeStart = .RangeStart
         RangeEnd = .RangeEnd
         UsePostalReg = .UsePostalReg
         UseBarcode = .UseBarcode
         IsCopyToLog = .IsCopyToLog
         IsTrackLog = .IsTrackLog
         TrackText = .TrackText
         ContactNameFormat = .ContactNameFormat
         UseContactName = .UseContactName
         UseContactPosition = .UseContactPosition
         UseContactCompany = .UseContactCompany
         UseContactDept = .UseContactDept
         PhoneCount = .PhoneCount
         AddressCount = .AddressCount
         UseUpperName = .UseUpperName
      End With

      ' Both computed texts start as empty strings rather than Nothing.
      ReturnAddressValue = ""
      ContactNameValue = ""

   End Sub

   ''' <summary>
   ''' Values outside WordProcessor_Min..WordProcessor_Max are dropped silently, keeping the earlier
   ''' value.
   ''' </summary>
   Public Property WordProcessor() As WordProcessor_Enum
      Get
         WordProcessor = miWordProcessor
      End Get
      Set(ByVal vNewValue As WordProcessor_Enum)
         If (vNewValue >= WordProcessor_Min) AndAlso
            (vNewValue <= WordProcessor_Max) Then
            miWordProcessor = vNewValue
         End If
      End Set
   End Property

   Private _UseNameTitle As Boolean
   Public Property UseNameTitle() As Boolean
      Get
         UseNameTitle = _UseNameTitle
      End Get
      Set(ByVal value As Boolean)
         _UseNameTitle = value
      End Set
   End Property
   ''' <summary>
   ''' Stored only; nothing in this class reads it.
   ''' </summary>
   Private _TotalContactCount As Int32
   Public Property TotalContactCount() As Int32
      Get
         TotalContactCount = _TotalContactCount
      End Get
      Set(ByVal value As Int32)
         _TotalContactCount = value
      End Set
   End Property

   ''' <summary>
   ''' Stored flag only; the SendOutputTo setters below do not consult it.
   ''' </summary>
   Private _NoPrinterDefault As Boolean
   Public Property NoPrinterDefault() As Boolean
      Get
         NoPrinterDefault = _NoPrinterDefault
      End Get
      Set(ByVal value As Boolean)
         _NoPrinterDefault = value
      End Set
   End Property

   Private _NoPrinterOther As Boolean
   Public Property NoPrinterOther() As Boolean
      Get
         NoPrinterOther = _NoPrinterOther
      End Get
      Set(ByVal value As Boolean)
         _NoPrinterOther = value
      End Set
   End Property

   Private _CanEmailMerge As Boolean
   Public Property CanEmailMerge() As Boolean
      Get
         CanEmailMerge = _CanEmailMerge
      End Get
      Set(ByVal value As Boolean)
         _CanEmailMerge = value
      End Set
   End Property

   Private _CanEmailSubject As Boolean
   Public Property CanEmailSubject() As Boolean
      Get
         CanEmailSubject = _CanEmailSubject
      End Get
      Set(ByVal value As Boolean)
         _CanEmailSubject = value
      End Set
   End Property

   Private _CanEmailAsAttachment As Boolean
   Public Property CanEmailAsAttachment() As Boolean
      Get
         CanEmailAsAttachment = _CanEmailAsAttachment
      End Get
      Set(ByVal value As Boolean)
         _CanEmailAsAttachment = value
      End Set
   End Property

   Private _ReturnAddressValue As String
   Public Property ReturnAddressValue() As String
      Get
         ReturnAddressValue = _ReturnAddressValue
      End Get
      Set(ByVal value As String)
         _ReturnAddressValue = value
      End Set
   End Property

   Private _ContactNameValue As String
   Public Property ContactNameValue() As String
      Get
         ContactNameValue = _ContactNameValue
      End Get
      Set(ByVal value As String)
         _ContactNameValue = value
      End Set
   End Property

   ''' <summary>
   ''' Stored only; unlike PhoneCount, the constructor does not copy it, so it starts at 0.
   ''' </summary>
   Private _DocPhonesPerRecord As Int32
   Public Property DocPhonesPerRecord() As Int32
      Get
         DocPhonesPerRecord = _DocPhonesPerRecord
      End Get
      Set(ByVal value As Int32)
         _DocPhonesPerRecord = value
      End Set
   End Property

   ''' <summary>
   ''' Fixed at 10; nothing in this class compares PhoneCount against it, so any limit is up to
   ''' callers.
   ''' </summary>
   Public ReadOnly Property PhoneCountMax() As Int32
      Get
         PhoneCountMax = 10
      End Get
   End Property

   ''' <summary>
   ''' Fixed at 10; AddressCount is copied by the constructor without being checked against it.
   ''' </summary>
   Public ReadOnly Property AddressCountMax() As Int32
      Get
         AddressCountMax = 10
      End Get
   End Property

   ''' <summary>
   ''' Each of these setters only assigns the inherited SendOutputTo.
   ''' </summary>
   Public Sub SendOutputToDocument()
      SendOutputTo = OutputDest_Enum.DEST_Doc
   End Sub

   Public Sub SendOutputToDefaultPrinter()
      SendOutputTo = OutputDest_Enum.DEST_DefaultPr
   End Sub

   Public Sub SendOutputToOtherPrinter()
      SendOutputTo = OutputDest_Enum.DEST_OtherPr
   End Sub

   Public Sub SendOutputToEmail()
      SendOutputTo = OutputDest_Enum.DEST_Email
   End Sub

   ''' <summary>
   ''' Plain equality tests, so at most one of the four is True at a time.
   ''' </summary>
   Public Function IsSendOutputToDocument() As Boolean
      Return (SendOutputTo = OutputDest_Enum.DEST_Doc)
   End Function

   Public Function IsSendOutputToDefaultPrinter() As Boolean
      Return (SendOutputTo = OutputDest_Enum.DEST_DefaultPr)
   End Function

   Public Function IsSendOutputToOtherPrinter() As Boolean
      Return (SendOutputTo = OutputDest_Enum.DEST_OtherPr)
   End Function

   Public Function IsSendOutputToEmail() As Boolean
      Return (SendOutputTo = OutputDest_Enum.DEST_Email)
   End Function

End Class
End Namespace
