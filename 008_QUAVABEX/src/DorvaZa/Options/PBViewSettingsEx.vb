' Extends the phone book view settings with a copy constructor, an equality test, screen-mode
' helpers and helpers for six strings that record hidden interface elements. Each of those strings
' is handled by a Clear, an Add and an IsHide method that write and read a semicolon-delimited
' form like ";a;b;", and the public fields supply the names stored in the tab lists. The copy
' constructor and IsEqual cover the same thirteen properties and must be changed together.
Namespace DorvaZa.Options
Public Class PBViewSettingsEx
   Inherits PBViewSettings

#Region "Constants"
   'Values are used to identify the views in HideUserInterFace_..._Ex
   Public FoldersTab_AllPB As String = "ft_allpb"
   ''' <summary>
   ''' These are instance fields, not constants, so each instance has its own copy and code can
   ''' reassign them. None contains a semicolon, which the delimited lists below require of every
   ''' stored name.
   ''' </summary>
   Public FoldersTab_Marketing As String = "ft_marketing"
   Public FoldersTab_SentEmails As String = "ft_sentemails"
   Public FoldersTab_ByGroups As String = "ft_bygroups"
   Public FoldersTab_Import As String = "ft_import"
   Public DashboardPanel1Tab_MailingLists As String = "dp1_mailinglists"
   Public DashboardPanel1Tab_Marketing As String = "dp1_marketing"
   Public DashboardPanel1Tab_Categories As String = "dp1_categories"
   Public DashboardPanel1Tab_DataSheet As String = "dp1_datasheet"
   Public DashboardPanel1Tab_Referrals As String = "dp1_referrals"
   Public DashboardPanel2Tab_MyNotes As String = "dp2_mynotes"
   Public DashboardPanel2Tab_SentEmails As String = "dp2_sentemails"
   Public DashboardPanel2Tab_Calendar As String = "dp2_calendar"
   Public DashboardPanel2Tab_Fields As String = "dp2_fields"
   Public DashboardPanel2Tab_Log As String = "dp2_log"
   Public DashboardPanel2Tab_Links As String = "dp2_links"
   Public DashboardPanel2Tab_DocLinks As String = "dp2_doclinks"
   Public DashboardPanel2Tab_Background As String = "dp2_background"
#End Region
#Region "Init"
   Public Sub New()
      MyBase.New()
   End Sub
#End Region
#Region "ctor"
   ''' <summary>
   ''' opt must not be Nothing.
   ''' </summary>
   Public Sub New(ByVal opt As PBViewSettings)
      MyBase.New()
      Me.TouchScreenIsOn = opt.TouchScreenIsOn
      Me.HideFoldersArea = opt.HideFoldersArea
      Me.HideFoldersTabs = opt.HideFoldersTabs
      Me.HideMarketingToolBar = opt.HideMarketingToolBar
      Me.HideMarketingButtons = opt.HideMarketingButtons
      Me.HideCrmToolBar = opt.HideCrmToolBar
      Me.HideCrmButtons = opt.HideCrmButtons
      Me.DashboardIsClosed = opt.DashboardIsClosed
      Me.HideDashboardToolBar = opt.HideDashboardToolBar
      Me.HideDashboardButtons = opt.HideDashboardButtons
      Me.HideDashboardPanel1Tabs = opt.HideDashboardPanel1Tabs
      Me.HideDashboardPanel2Tabs = opt.HideDashboardPanel2Tabs
      Me.MainScreenMode = opt.MainScreenMode
   End Sub
#End Region
#Region "Methods"
   Public Function IsEqual(ByVal opt As PBViewSettings) As Boolean
      If opt Is Nothing Then Return False
      Return Me.TouchScreenIsOn = opt.TouchScreenIsOn AndAlso
             Me.HideFoldersArea = opt.HideFoldersArea AndAlso
             Me.HideFoldersTabs = opt.HideFoldersTabs AndAlso
             Me.HideMarketingToolBar = opt.HideMarketingToolBar AndAlso
             Me.HideMarketingButtons = opt.HideMarketingButtons AndAlso
             Me.HideCrmToolBar = opt.HideCrmToolBar AndAlso
             Me.HideCrmButtons = opt.HideCrmButtons AndAlso
             Me.DashboardIsClosed = opt.DashboardIsClosed AndAlso
             Me.HideDashboardToolBar = opt.HideDashboardToolBar AndAlso
             Me.HideDashboardButtons = opt.HideDashboardButtons AndAlso
             Me.HideDashboardPanel1Tabs = opt.HideDashboardPanel1Tabs AndAlso
             Me.HideDashboardPanel2Tabs = opt.HideDashboardPanel2Tabs AndAlso
             Me.MainScreenMode = opt.MainScreenMode
   End Function
   Public Sub SetMainScreenMode_Simple()
      Me.MainScreenMode = MainScreenMode_Enum.Simple
   End Sub
   Public Sub SetMainScreenMode_Extended()
      Me.MainScreenMode = MainScreenMode_Enum.Extended
   End Sub
   Public Function IsMainScreenMode_Simple() As Boolean
      Return Me.MainScreenMode.Equals(MainScreenMode_Enum.Simple)
   End Function
   Public Function IsMainScreenMode_Extended() As Boolean
      Return Me.MainScreenMode.Equals(MainScreenMode_Enum.Extended)
   End Function

   ''' <summary>
   ''' Clearing stores "". The Add and IsHide methods treat "", Nothing and whitespace alike as an
   ''' empty list.
   ''' </summary>
   Public Sub HideFoldersTabs_Clear()
      Me.HideFoldersTabs = ""
   End Sub
   Public Sub HideFoldersTabs_Add(ByVal sTab As String)
      If Not String.IsNullOrWhiteSpace(sTab) Then
         ' Starting empty, Add("ft_import") first writes ";" and then ";ft_import;".
         ' Add("ft_allpb") gives ";ft_import;ft_allpb;", and a repeated Add changes nothing. The
         ' test assumes the stored string is blank or already in this ";"-wrapped form, and names
         ' are matched case-sensitively.
         If String.IsNullOrWhiteSpace(Me.HideFoldersTabs) Then Me.HideFoldersTabs = ";"
         If Not Me.HideFoldersTabs.Contains(";" & sTab & ";") Then Me.HideFoldersTabs &= sTab & ";"
      End If
   End Sub
   Public Function IsHideFoldersTabs(ByVal sTab As String) As Boolean
      If String.IsNullOrWhiteSpace(sTab) OrElse String.IsNullOrWhiteSpace(Me.HideFoldersTabs) Then
         Return False
      Else
         ' Only whole names match, because of the surrounding semicolons: "ft_all" is not found in
         ' ";ft_allpb;". There is no method to remove a single name, only Clear.
         Return Me.HideFoldersTabs.Contains(";" & sTab & ";")
      End If
   End Function

   ''' <summary>
   ''' This block and the four after it repeat the folder-tab pattern for other strings, so a change
   ''' to the list format must be made in all six.
   ''' </summary>
   Public Sub HideMarketingButtons_Clear()
      Me.HideMarketingButtons = ""
   End Sub
   Public Sub HideMarketingButtons_Add(ByVal sButton As String)
      If Not String.IsNullOrWhiteSpace(sButton) Then
         If String.IsNullOrWhiteSpace(Me.HideMarketingButtons) Then Me.HideMarketingButtons = ";"
         If Not Me.HideMarketingButtons.Contains(";" & sButton & ";") Then Me.HideMarketingButtons &= sButton & ";"
      End If
   End Sub
   Public Function IsHideMarketingButton(ByVal sButton As String) As Boolean
      If String.IsNullOrWhiteSpace(sButton) OrElse String.IsNullOrWhiteSpace(Me.HideMarketingButtons) Then
         Return False
      Else
         Return Me.HideMarketingButtons.Contains(";" & sButton & ";")
      End If
   End Function

   Public Sub HideCrmButtons_Clear()
      Me.HideCrmButtons = ""
   End Sub
   Public Sub HideCrmButtons_Add(ByVal sButton As String)
      If Not String.IsNullOrWhiteSpace(sButton) Then
         If String.IsNullOrWhiteSpace(Me.HideCrmButtons) Then Me.HideCrmButtons = ";"
         If Not Me.HideCrmButtons.Contains(";" & sButton & ";") Then Me.HideCrmButtons &= sButton & ";"
      End If
   End Sub
   Public Function IsHideCrmButton(ByVal sButton As String) As Boolean
      If String.IsNullOrWhiteSpace(sButton) OrElse String.IsNullOrWhiteSpace(Me.HideCrmButtons) Then
         Return False
      Else
         Return Me.HideCrmButtons.Contains(";" & sButton & ";")
      End If
   End Function


   Public Sub HideDashboardButtons_Clear()
      Me.HideDashboardButtons = ""
   End Sub
   Public Sub HideDashboardButtons_Add(ByVal sButton As String)
      If Not String.IsNullOrWhiteSpace(sButton) Then
         If String.IsNullOrWhiteSpace(Me.HideDashboardButtons) Then Me.HideDashboardButtons = ";"
         If Not Me.HideDashboardButtons.Contains(";" & sButton & ";") Then Me.HideDashboardButtons &= sButton & ";"
      End If
   End Sub
   Public Function IsHideDashboardButton(ByVal sButton As String) As Boolean
      If String.IsNullOrWhiteSpace(sButton) OrElse String.IsNullOrWhiteSpace(Me.HideDashboardButtons) Then
         Return False
      Else
         Return Me.HideDashboardButtons.Contains(";" & sButton & ";")
      End If
   End Function

   Public Sub HideDashboardPanel1Tabs_Clear()
      Me.HideDashboardPanel1Tabs = ""
   End Sub
   Public Sub HideDashboardPanel1Tabs_Add(ByVal sPanel1Tab As String)
      If Not String.IsNullOrWhiteSpace(sPanel1Tab) Then
         If String.IsNullOrWhiteSpace(Me.HideDashboardPanel1Tabs) Then Me.HideDashboardPanel1Tabs = ";"
         If Not Me.HideDashboardPanel1Tabs.Contains(";" & sPanel1Tab & ";") Then Me.HideDashboardPanel1Tabs &= sPanel1Tab & ";"
      End If
   End Sub
   Public Function IsHideDashboardPanel1Tab(ByVal sPanel1Tab As String) As Boolean
      If String.IsNullOrWhiteSpace(sPanel1Tab) OrElse String.IsNullOrWhiteSpace(Me.HideDashboardPanel1Tabs) Then
         Return False
      Else
         Return Me.HideDashboardPanel1Tabs.Contains(";" & sPanel1Tab & ";")
      End If
   End Function

   Public Sub HideDashboardPanel2Tabs_Clear()
      Me.HideDashboardPanel2Tabs = ""
   End Sub
   Public Sub HideDashboardPanel2Tabs_Add(ByVal sPanel2Tab As String)
      If Not String.IsNullOrWhiteSpace(sPanel2Tab) Then
         If String.IsNullOrWhiteSpace(Me.HideDashboardPanel2Tabs) Then Me.HideDashboardPanel2Tabs = ";"
         If Not Me.HideDashboardPanel2Tabs.Contains(";" & sPanel2Tab & ";") Then Me.HideDashboardPanel2Tabs &= sPanel2Tab & ";"
      End If
   End Sub
   Public Function IsHideDashboardPanel2Tab(ByVal sPanel2Tab As String) As Boolean
      If String.IsNullOrWhiteSpace(sPanel2Tab) OrElse String.IsNullOrWhiteSpace(Me.HideDashboardPanel2Tabs) Then
         Return False
      Else
         Return Me.HideDashboardPanel2Tabs.Contains(";" & sPanel2Tab & ";")
      End If
   End Function

#End Region
End Class
End Namespace
