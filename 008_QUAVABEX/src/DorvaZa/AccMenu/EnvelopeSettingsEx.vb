Imports DorvaZa.AccMenu
Imports QUAVABEX.AccMenuConstants

Namespace DorvaZa.AccMenu
  ''' <summary>
  ''' Adds word-processor, printer-dialog and e-mail flags to EnvelopeSettings, with named helpers
  ''' to set and test the output target.
  ''' </summary>
  Public Class EnvelopeSettingsEx
    Inherits EnvelopeSettings

    Protected miWordProcessor As WordProcessor_Enum ' property only so caller cannot set invalid values

    ''' <summary>
    ''' Copies the listed envelope fields, including the contact-name, notation and endorsement
    ''' choices. A Nothing settings throws on the first read.
    ''' </summary>
    Public Sub New(settings As EnvelopeSettings)
      With settings
        MyBase.IsQuick = .IsQuick
        MyBase.DocPathAndFile = .DocPathAndFile
        MyBase.UseReturnAddress = .UseReturnAddress
        MyBase.ReturnAddressDesc = .ReturnAddressDesc
        MyBase.SendOutputTo = .SendOutputTo
        MyBase.PrinterDeviceName = .PrinterDeviceName
        MyBase.EmailSubject = .EmailSubject
        MyBase.EmailAsAttachment = .EmailAsAttachment
        MyBase.RangeIsSelect = .RangeIsSelect
        MyBase.RangeSize = .RangeSize
        MyBase.RangeStart = .RangeStart
        MyBase.RangeEnd = .RangeEnd
        MyBase.UsePostalReg = .UsePostalReg
        MyBase.UseBarcode = .UseBarcode
        MyBase.IsCopyToLog = .IsCopyToLog
        MyBase.IsTrackLog = .IsTrackLog
        MyBase.TrackText = .TrackText
        MyBase.ContactNameFormat = .ContactNameFormat
        MyBase.Notation = .Notation
        MyBase.Endorsement = .Endorsement
        MyBase.SkipLineCount = .SkipLineCount
        MyBase.UseContactName = .UseContactName
        MyBase.UseContactPosition = .UseContactPosition
        MyBase.UseContactCompany = .UseContactCompany
        MyBase.UseContactDept = .UseContactDept
      End With
      ' Both start as empty strings rather than Nothing, so callers can append or compare without
      ' a null check.
      ReturnAddressValue = ""
      ContactNameValue = ""
    End Sub

    Public Property WordProcessor() As WordProcessor_Enum
      Get
        Return miWordProcessor
      End Get
      Set(ByVal Value As WordProcessor_Enum)
        ' Accepts only 0 and 1. Other values are dropped silently and the prior value stays; it
        ' starts at 0.
        If CInt(Value) >= 0 AndAlso CInt(Value) <= 1 Then
          miWordProcessor = Value
        End If
      End Set
    End Property

    ''' <summary>
    ''' These added members are not copied from settings; each starts at False or 0 until a caller
    ''' sets it.
    ''' </summary>
    Public Property UseNameTitle() As Boolean ' used by Word processor only
    Public Property TotalContactCount() As Integer ' used by Word processor only
    Public Property NoPrinterDefault() As Boolean ' used by Windows Print Dialog option only
    Public Property NoPrinterOther() As Boolean ' used by Windows Print Dialog option only
    Public Property CanEmailMerge() As Boolean ' used by Email options only
    Public Property CanEmailSubject() As Boolean ' used by Email options only
    Public Property CanEmailAsAttachment() As Boolean ' used by "as attachment" Email option only
    Public Property ReturnAddressValue() As String ' used by Word processor only
    Public Property ContactNameValue() As String ' used by Word processor only

    Public Sub SendOutputToDocument()
      MyBase.SendOutputTo = SendOutputTo_Enum.Document
    End Sub
    Public Sub SendOutputToDefaultPrinter()
      MyBase.SendOutputTo = SendOutputTo_Enum.DefaultPrinter
    End Sub
    ''' <summary>
    ''' Stored as OtherPrinter, the same value IsSendOutputToOtherPrinter tests.
    ''' </summary>
    Public Sub SendOutputToOtherPrinter()
      MyBase.SendOutputTo = SendOutputTo_Enum.OtherPrinter
    End Sub
    Public Sub SendOutputToEmail()
      MyBase.SendOutputTo = SendOutputTo_Enum.Email
    End Sub
    ''' <summary>
    ''' If SendOutputTo holds any value besides these four, all four checks return False.
    ''' </summary>
    Public Function IsSendOutputToDocument() As Boolean
      Return (MyBase.SendOutputTo = SendOutputTo_Enum.Document)
    End Function
    Public Function IsSendOutputToDefaultPrinter() As Boolean
      Return (MyBase.SendOutputTo = SendOutputTo_Enum.DefaultPrinter)
    End Function
    Public Function IsSendOutputToOtherPrinter() As Boolean
      Return (MyBase.SendOutputTo = SendOutputTo_Enum.OtherPrinter)
    End Function
    Public Function IsSendOutputToEmail() As Boolean
      Return (MyBase.SendOutputTo = SendOutputTo_Enum.Email)
    End Function
  End Class
End Namespace
