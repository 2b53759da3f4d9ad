' Extends the email marketing settings with a copy constructor, an equality test and formatting of
' a contact's display name. ContactName reads the stored number ContactNameFormat through
' ContactNameFormatAsEnum, which turns values outside 0 to 9 into FirstLast, and then combines
' title, first name, last name and company in that format. The constructor copies ten properties
' but IsEqual compares eight. Two objects that differ only in AutoInactiveCampaignInDaysMaximum or
' AutoInactiveCampaignInDaysMinimum therefore count as equal.
Namespace DorvaZa.Options

Public Class EmailMarketingSettingsEx
   Inherits EmailMarketingSettings

#Region "Init"
   Public Sub New()
      MyBase.New()
   End Sub
#End Region
#Region "ctor"
   ''' <summary>
   ''' opt must not be Nothing, while IsEqual returns False for Nothing.
   ''' </summary>
   Public Sub New(ByVal opt As EmailMarketingSettings)
      MyBase.New()
      Me.AllUsersViewDoc = opt.AllUsersViewDoc
      Me.AllUsersViewWebsite = opt.AllUsersViewWebsite
      Me.AllUsersViewVerifiedEmail = opt.AllUsersViewVerifiedEmail
      Me.AllUsersViewCampaign = opt.AllUsersViewCampaign
      Me.AllUsersViewCampaignGroup = opt.AllUsersViewCampaignGroup
      Me.IsAutoInactiveCampaign = opt.IsAutoInactiveCampaign
      Me.AutoInactiveCampaignInDays = opt.AutoInactiveCampaignInDays
      Me.ContactNameFormat = opt.ContactNameFormat
      Me.AutoInactiveCampaignInDaysMaximum = opt.AutoInactiveCampaignInDaysMaximum
      Me.AutoInactiveCampaignInDaysMinimum = opt.AutoInactiveCampaignInDaysMinimum
   End Sub
#End Region
#Region "Methods"
   Public Function IsEqual(ByVal opt As EmailMarketingSettings) As Boolean
      If opt Is Nothing Then Return False
      Return Me.AllUsersViewDoc = opt.AllUsersViewDoc AndAlso
             Me.AllUsersViewWebsite = opt.AllUsersViewWebsite AndAlso
             Me.AllUsersViewVerifiedEmail = opt.AllUsersViewVerifiedEmail AndAlso
             Me.AllUsersViewCampaign = opt.AllUsersViewCampaign AndAlso
             Me.AllUsersViewCampaignGroup = opt.AllUsersViewCampaignGroup AndAlso
             Me.IsAutoInactiveCampaign = opt.IsAutoInactiveCampaign AndAlso
             Me.AutoInactiveCampaignInDays = opt.AutoInactiveCampaignInDays AndAlso
             Me.ContactNameFormat = opt.ContactNameFormat
   End Function
   ReadOnly Property ContactNameFormatAsEnum As Constants.EmCampaign.ContactNameFormat_Enum
      Get
         ' Only numbers 0 through 9 are cast; for example, 12 or -1 falls back to FirstLast.
         If Me.ContactNameFormat >= 0 AndAlso Me.ContactNameFormat <= 9 Then
            Return CType(Me.ContactNameFormat, Constants.EmCampaign.ContactNameFormat_Enum)
         Else
            Return Constants.EmCampaign.ContactNameFormat_Enum.FirstLast
         End If
      End Get
   End Property

   Public Function ContactName(ByVal sTitle As String, ByVal sFirst As String, ByVal sLast As String, ByVal sCompany As String) As String
      ' Nothing parts become "" so the joins and Trim calls below work on every input.
      If sTitle Is Nothing Then sTitle = ""
      If sFirst Is Nothing Then sFirst = ""
      If sLast Is Nothing Then sLast = ""
      If sCompany Is Nothing Then sCompany = ""

      Select Case ContactNameFormatAsEnum
         Case Constants.EmCampaign.ContactNameFormat_Enum.FirstLastOrCompany
            ' Trimming the joined text removes the space when one part is empty: "" and "Smith"
            ' give "Smith". If both are empty, the company is used.
            Dim sName As String = (sFirst & " " & sLast).Trim
            If sName.Length = 0 Then sName = sCompany.Trim
            Return sName
         Case Constants.EmCampaign.ContactNameFormat_Enum.FirstLast
            Return (sFirst & " " & sLast).Trim
         Case Constants.EmCampaign.ContactNameFormat_Enum.First
            Return sFirst.Trim
         Case Constants.EmCampaign.ContactNameFormat_Enum.TitleFirstLast
            Dim sName As String = (sFirst & " " & sLast).Trim
            ' The title is added only when a first or last name exists, so a title on its own
            ' yields "".
            If sName.Length > 0 Then sName = (sTitle.Trim & " " & sName).Trim
            Return sName
         Case Constants.EmCampaign.ContactNameFormat_Enum.TitleLast
            Dim sName As String = sLast.Trim
            If sName.Length > 0 Then sName = (sTitle.Trim & " " & sName).Trim
            Return sName
         Case Constants.EmCampaign.ContactNameFormat_Enum.Company
            Return sCompany.Trim
         Case Constants.EmCampaign.ContactNameFormat_Enum.FirstOrCompany
            Dim sName As String = sFirst.Trim
            If sName.Length = 0 Then sName = sCompany.Trim
            Return sName
         Case Constants.EmCampaign.ContactNameFormat_Enum.CompanyOrFirstLast
            Dim sName As String = sCompany.Trim
            If sName.Length = 0 Then sName = (sFirst & " " & sLast).Trim
            Return sName
         Case Constants.EmCampaign.ContactNameFormat_Enum.CompanyOrFirst
            Dim sName As String = sCompany.Trim
            If sName.Length = 0 Then sName = sFirst.Trim
            Return sName
         Case Constants.EmCampaign.ContactNameFormat_Enum.Blank
            Return ""
         ' Handles format values not listed above the same way as FirstLastOrCompany.
         Case Else
            Dim sName As String = (sFirst & " " & sLast).Trim
            If sName.Length = 0 Then sName = sCompany.Trim
            Return sName
      End Select
   End Function
#End Region
End Class
End Namespace
