' Extends the contact export settings with fixed upper limits for the five counts, a copy
' constructor, a field-by-field equality test and helpers for the three file formats. The copy
' constructor and IsEqual walk the same list of properties in the same order. A property that is
' copied but not compared, or compared but not copied, would make copies and comparisons disagree,
' so both lists must be changed together.
Namespace DorvaZa.Options
Public Class ContactExportSettingsEx
   Inherits ContactExportSettings

   ''' <summary>
   ''' Each of the five maximum properties returns a constant 100. Nothing in this class clamps
   ''' AddressCount, PhoneCount, EmailCount, WebCount or CategoryCount to these limits, so callers
   ''' must check them.
   ''' </summary>
   Public ReadOnly Property AddressCount_Maximum As Integer
      Get
         Return 100
      End Get
   End Property
   Public ReadOnly Property PhoneCount_Maximum As Integer
      Get
         Return 100
      End Get
   End Property
   Public ReadOnly Property EmailCount_Maximum As Integer
      Get
         Return 100
      End Get
   End Property
   Public ReadOnly Property WebCount_Maximum As Integer
      Get
         Return 100
      End Get
   End Property
   Public ReadOnly Property CategoryCount_Maximum As Integer
      Get
         Return 100
      End Get
   End Property

#Region "Init"
   Public Sub New()
      MyBase.New()
   End Sub
#End Region
   ''' <summary>
   ''' opt must not be Nothing. Every property is copied one by one after MyBase.New(), so any base
   ''' property not listed here keeps the value the base constructor gives it.
   ''' </summary>
   Public Sub New(ByVal opt As ContactExportSettings)
      MyBase.New()
      Me.FileFormat = opt.FileFormat
      Me.Header = opt.Header
      Me.EntryID = opt.EntryID
      Me.NameTitle = opt.NameTitle
      Me.NameFirst = opt.NameFirst
      Me.NameMiddle = opt.NameMiddle
      Me.NameLast = opt.NameLast
      Me.NamePost = opt.NamePost
      Me.NameNick = opt.NameNick
      Me.NameCompany = opt.NameCompany
      Me.NameFirstLast = opt.NameFirstLast
      Me.NameLastFirst = opt.NameLastFirst
      Me.NameFull = opt.NameFull
      Me.AddressType = opt.AddressType
      Me.AddressPosition = opt.AddressPosition
      Me.AddressCompany = opt.AddressCompany
      Me.AddressDept = opt.AddressDept
      Me.AddressStreetA = opt.AddressStreetA
      Me.AddressStreetB = opt.AddressStreetB
      Me.AddressStreetAB = opt.AddressStreetAB
      Me.AddressCSZ = opt.AddressCSZ
      Me.AddressCity = opt.AddressCity
      Me.AddressState = opt.AddressState
      Me.AddressZip = opt.AddressZip
      Me.AddressCountry = opt.AddressCountry
      Me.AddressCounty = opt.AddressCounty
      Me.AddressConvertStateTo2Letters = opt.AddressConvertStateTo2Letters
      Me.PublicNotes = opt.PublicNotes
      Me.PrivateNotes = opt.PrivateNotes
      Me.AddressCount = opt.AddressCount
      Me.PhoneCount = opt.PhoneCount
      Me.EmailCount = opt.EmailCount
      Me.WebCount = opt.WebCount
      Me.CategoryCount = opt.CategoryCount
   End Sub
   Public Function IsEqual(ByVal opt As ContactExportSettings) As Boolean
      ' A missing object counts as different instead of raising an error.
      If opt Is Nothing Then Return False
      ' AndAlso stops at the first property that differs, so the remaining ones are not read.
      Return Me.FileFormat = opt.FileFormat AndAlso
             Me.Header = opt.Header AndAlso
             Me.EntryID = opt.EntryID AndAlso
             Me.NameTitle = opt.NameTitle AndAlso
             Me.NameFirst = opt.NameFirst AndAlso
             Me.NameMiddle = opt.NameMiddle AndAlso
             Me.NameLast = opt.NameLast AndAlso
             Me.NamePost = opt.NamePost AndAlso
             Me.NameNick = opt.NameNick AndAlso
             Me.NameCompany = opt.NameCompany AndAlso
             Me.NameFirstLast = opt.NameFirstLast AndAlso
             Me.NameLastFirst = opt.NameLastFirst AndAlso
             Me.NameFull = opt.NameFull AndAlso
             Me.AddressType = opt.AddressType AndAlso
             Me.AddressPosition = opt.AddressPosition AndAlso
             Me.AddressCompany = opt.AddressCompany AndAlso
             Me.AddressDept = opt.AddressDept AndAlso
             Me.AddressStreetA = opt.AddressStreetA AndAlso
             Me.AddressStreetB = opt.AddressStreetB AndAlso
             Me.AddressStreetAB = opt.AddressStreetAB AndAlso
             Me.AddressCSZ = opt.AddressCSZ AndAlso
             Me.AddressCity = opt.AddressCity AndAlso
             Me.AddressState = opt.AddressState AndAlso
             Me.AddressZip = opt.AddressZip AndAlso
             Me.AddressCountry = opt.AddressCountry AndAlso
             Me.AddressCounty = opt.AddressCounty AndAlso
             Me.AddressConvertStateTo2Letters = opt.AddressConvertStateTo2Letters AndAlso
             Me.PublicNotes = opt.PublicNotes AndAlso
             Me.PrivateNotes = opt.PrivateNotes AndAlso
             Me.AddressCount = opt.AddressCount AndAlso
             Me.PhoneCount = opt.PhoneCount AndAlso
             Me.EmailCount = opt.EmailCount AndAlso
             Me.WebCount = opt.WebCount AndAlso
             Me.CategoryCount = opt.CategoryCount
   End Function
   ''' <summary>
   ''' The three setters overwrite FileFormat with one enum value each, and the three tests below
   ''' each compare it with one of those values.
   ''' </summary>
   Public Sub SetFileFormatToAccText()
      Me.FileFormat = FileFormat_Enum.AccText
   End Sub
   Public Sub SetFileFormatToTab()
      Me.FileFormat = FileFormat_Enum.Tab
   End Sub
   Public Sub SetFileFormatToCSV()
      Me.FileFormat = FileFormat_Enum.CSV
   End Sub
   Public Function IsFileFormatAccText() As Boolean
      Return Me.FileFormat = FileFormat_Enum.AccText
   End Function
   Public Function IsFileFormatTab() As Boolean
      Return Me.FileFormat = FileFormat_Enum.Tab
   End Function
   Public Function IsFileFormatCSV() As Boolean
      Return Me.FileFormat = FileFormat_Enum.CSV
   End Function

End Class
End Namespace
