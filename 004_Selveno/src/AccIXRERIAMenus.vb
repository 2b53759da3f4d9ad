''' <summary>
''' Builds and serves the menu entries for one chosen menu type. AccIXRERIAMenu is a single entry
''' that pairs an action ID with display text and an optional script string. AccIXRERIAMenus holds
''' the chosen menu type, fills a Collection with these entries when LoadMenus is called, and
''' exposes them through a zero-based indexer and MenuCount. Callers set IXRERIAMenuType, then call
''' LoadMenus, then read the entries. Setting the type only assigns the field, so the list keeps its
''' old entries until the next load. Loading errors are reported through ErrorDescription instead of
''' being thrown.
''' </summary>
Public Class AccIXRERIAMenu
  Private miActionID As AccIXRERIAMenus.IXRERIAActionID_Enum
  Private msMenuText As String
  Private msMenuScript As String

  Public Sub New(ByVal iActionID As AccIXRERIAMenus.IXRERIAActionID_Enum, ByVal sMenuText As String)
    miActionID = iActionID
    msMenuText = sMenuText
    ' Starts as an empty string rather than Nothing, so MenuScript returns a string for entries
    ' built without a script, which includes every entry LoadMenus builds.
    msMenuScript = ""
  End Sub

  Public Sub New(ByVal iActionID As AccIXRERIAMenus.IXRERIAActionID_Enum, ByVal sMenuText As String, ByVal sMenuScript As String)
    miActionID = iActionID
    msMenuText = sMenuText
    msMenuScript = sMenuScript
  End Sub

  Public Property ActionID() As AccIXRERIAMenus.IXRERIAActionID_Enum
    Get
      Return miActionID
    End Get
    Set(ByVal value As AccIXRERIAMenus.IXRERIAActionID_Enum)
      miActionID = value
    End Set
  End Property

  Public Property MenuText() As String
    Get
      Return msMenuText
    End Get
    Set(ByVal value As String)
      msMenuText = value
    End Set
  End Property

  Public Property MenuScript() As String
    Get
      Return msMenuScript
    End Get
    Set(ByVal value As String)
      msMenuScript = value
    End Set
  End Property

  ''' <summary>
  ''' Returns the display text, which is what list controls and string conversion show for an entry
  ''' and what Equals compares against.
  ''' </summary>
  Public Overrides Function ToString() As String
    Return msMenuText
  End Function

  ''' <summary>
  ''' Equality is by text only. Any object whose ToString matches counts as equal, including a plain
  ''' String such as "Email". Two entries with different action IDs but the same text, like
  ''' SearchPhoneBook_Email and GetContact_Email, are also equal. A Nothing argument raises
  ''' NullReferenceException because ToString is called on it.
  ''' </summary>
  Public Overrides Function Equals(ByVal obj As Object) As Boolean
    Return obj.ToString() = msMenuText
  End Function

End Class

Public Class AccIXRERIAMenus

  ''' <summary>
  ''' Selects which list LoadMenus builds. SendToContact and SendToNewContact give parallel lists
  ''' whose action IDs differ only in the hundreds digit.
  ''' </summary>
  Public Enum IXRERIAMenuType_Enum
    PhoneBook = 0
    SearchPhoneBook = 1
    GetContact = 2
    SendToContact = 3
    SendToNewContact = 4
    Calendar = 5
    IxreriaScript = 6
  End Enum

  ''' <summary>
  ''' IDs are grouped by hundreds to match IXRERIAMenuType_Enum, so ID \ 100 gives the menu type for 0
  ''' to 5. For example, 203 \ 100 = 2 = GetContact. IxreriaScript is 1000 and does not follow this
  ''' grouping.
  ''' </summary>
  Public Enum IXRERIAActionID_Enum
    ''' <summary>
    ''' -1 \ 100 truncates to 0, which is PhoneBook, so NotSet has to be checked before the hundreds
    ''' grouping is applied.
    ''' </summary>
    NotSet = -1
    ''' <summary>
    ''' LoadMenus never adds the _Default members (0, 100, 200, 300, 400, 500). Each list it builds
    ''' starts at the next value, such as 101 or 201.
    ''' </summary>
    PhoneBook_Default = 0
    SearchPhoneBook_Default = 100
    SearchPhoneBook_LastName = 101
    SearchPhoneBook_FirstName = 102
    SearchPhoneBook_Company = 103
    SearchPhoneBook_Phone = 104
    SearchPhoneBook_Email = 105
    SearchPhoneBook_Web = 106
    SearchPhoneBook_AnyNotes = 107
    GetContact_Default = 200
    GetContact_NameAddress = 201
    GetContact_NameAddressPhones = 202
    GetContact_NameAddress2 = 203
    GetContact_NameAddress2Phones = 204
    GetContact_Email = 205
    GetContact_Web = 206
    GetContact_Phone = 207
    GetContact_Fax = 208
    GetContact_Name = 209
    GetContact_Company = 210
    SendToContact_Default = 300
    SendToContact_NameOnFirstLine = 301
    SendToContact_CompanyOnFirstLine = 302
    SendToContact_NameThenCompany = 303
    SendToContact_CompanyThenName = 304
    SendToContact_Email = 305
    SendToContact_Web = 306
    SendToContact_PublicNotes = 307
    SendToContact_Clipboard = 308
    SendToNewContact_Default = 400
    SendToNewContact_NameOnFirstLine = 401
    SendToNewContact_CompanyOnFirstLine = 402
    SendToNewContact_NameThenCompany = 403
    SendToNewContact_CompanyThenName = 404
    SendToNewContact_Email = 405
    SendToNewContact_Web = 406
    SendToNewContact_PublicNotes = 407
    SendToNewContact_Clipboard = 408
    Calendar_Default = 500
    IxreriaScript = 1000
  End Enum

  ''' <summary>
  ''' Written only in the Catch block of LoadMenus and not reset by any code here, so it holds the
  ''' text of the most recent failed load.
  ''' </summary>
  Private msErrorDescription As String = ""
  ''' <summary>
  ''' Defaults to PhoneBook, whose list is empty, so calling LoadMenus before any type is set yields
  ''' MenuCount 0.
  ''' </summary>
  Private mIXRERIAMenuType As IXRERIAMenuType_Enum = AccIXRERIAMenus.IXRERIAMenuType_Enum.PhoneBook
  ''' <summary>
  ''' A VB Collection is one-based; MenuItem adds one to the caller's zero-based index before
  ''' reading it.
  ''' </summary>
  Private mCol As New Collection()
  Public Sub New()

  End Sub

  Public ReadOnly Property ErrorDescription() As String
    Get
      Return msErrorDescription
    End Get
  End Property

  Public Property IXRERIAMenuType() As IXRERIAMenuType_Enum
    Get
      Return mIXRERIAMenuType
    End Get
    Set(ByVal value As IXRERIAMenuType_Enum)
      mIXRERIAMenuType = value
    End Set
  End Property

  Public ReadOnly Property MenuCount() As Integer
    Get
      Return mCol.Count
    End Get
  End Property

  ''' <summary>
  ''' Zero-based default indexer: MenuItem(0) reads Collection item 1, and out-of-range indexes
  ''' return Nothing instead of throwing. For example, after GetContact is loaded, index 9 gives
  ''' "Company Only" and index 10 gives Nothing.
  ''' </summary>
  Default Public Readonly Property MenuItem(Index as Integer) As AccIXRERIAMenu
    Get
      If (Index >= 0 And Index < mCol.Count) Then
        Return mCol.Item(Index + 1)
      Else
        Return Nothing
      End If
    End Get
  End Property

  ''' <summary>
  ''' Rebuilds the list for the current IXRERIAMenuType. It returns 0 in every case. If an exception
  ''' occurs, the list may be partly filled and ErrorDescription is set.
  ''' </summary>
  Public Function LoadMenus() As Integer
    LoadMenus = 0
    Try
      ' Cleared first so that reloading for a different type replaces the old entries instead of
      ' appending to them.
      mCol.Clear()
      ' The order of the Add calls is the order callers see through the indexer, so reordering
      ' lines here changes which entry MenuItem(0) returns.
      Select Case mIXRERIAMenuType
        Case IXRERIAMenuType_Enum.SearchPhoneBook
          mCol.Add(New AccIXRERIAMenu(IXRERIAActionID_Enum.SearchPhoneBook_LastName, "Last Name"))
          mCol.Add(New AccIXRERIAMenu(IXRERIAActionID_Enum.SearchPhoneBook_FirstName, "First Name"))
          mCol.Add(New AccIXRERIAMenu(IXRERIAActionID_Enum.SearchPhoneBook_Company, "Company"))
          mCol.Add(New AccIXRERIAMenu(IXRERIAActionID_Enum.SearchPhoneBook_Phone, "Phone Number"))
          mCol.Add(New AccIXRERIAMenu(IXRERIAActionID_Enum.SearchPhoneBook_Email, "Email"))
          mCol.Add(New AccIXRERIAMenu(IXRERIAActionID_Enum.SearchPhoneBook_Web, "Website"))
          mCol.Add(New AccIXRERIAMenu(IXRERIAActionID_Enum.SearchPhoneBook_AnyNotes, "Notes"))
        Case IXRERIAMenuType_Enum.GetContact
          ' Ten entries with IDs 201 to 210 in order, so MenuCount is 10 for this type.
          mCol.Add(New AccIXRERIAMenu(IXRERIAActionID_Enum.GetContact_NameAddress, "Name and Address"))
          mCol.Add(New AccIXRERIAMenu(IXRERIAActionID_Enum.GetContact_NameAddressPhones, "Name, Address & Phones"))
          mCol.Add(New AccIXRERIAMenu(IXRERIAActionID_Enum.GetContact_NameAddress2, "Name and Address #2"))
          mCol.Add(New AccIXRERIAMenu(IXRERIAActionID_Enum.GetContact_NameAddress2Phones, "Name, Address #2 & Phones"))
          mCol.Add(New AccIXRERIAMenu(IXRERIAActionID_Enum.GetContact_Email, "Email"))
          mCol.Add(New AccIXRERIAMenu(IXRERIAActionID_Enum.GetContact_Web, "Website"))
          mCol.Add(New AccIXRERIAMenu(IXRERIAActionID_Enum.GetContact_Phone, "Phone Number"))
          mCol.Add(New AccIXRERIAMenu(IXRERIAActionID_Enum.GetContact_Fax, "Fax Number"))
          mCol.Add(New AccIXRERIAMenu(IXRERIAActionID_Enum.GetContact_Name, "Name Only"))
          mCol.Add(New AccIXRERIAMenu(IXRERIAActionID_Enum.GetContact_Company, "Company Only"))
        Case IXRERIAMenuType_Enum.SendToContact
          ' SendToContact and SendToNewContact build the same eight texts in the same order,
          ' differing only in action ID (301–308 versus 401–408). A caller must use ActionID, not
          ' the text or Equals, to tell them apart.
          mCol.Add(New AccIXRERIAMenu(IXRERIAActionID_Enum.SendToContact_NameOnFirstLine, "Name on first line"))
          mCol.Add(New AccIXRERIAMenu(IXRERIAActionID_Enum.SendToContact_CompanyOnFirstLine, "Company on first line"))
          mCol.Add(New AccIXRERIAMenu(IXRERIAActionID_Enum.SendToContact_NameThenCompany, "Name then Company"))
          mCol.Add(New AccIXRERIAMenu(IXRERIAActionID_Enum.SendToContact_CompanyThenName, "Company then Name"))
          mCol.Add(New AccIXRERIAMenu(IXRERIAActionID_Enum.SendToContact_Email, "Email"))
          mCol.Add(New AccIXRERIAMenu(IXRERIAActionID_Enum.SendToContact_Web, "Website"))
          mCol.Add(New AccIXRERIAMenu(IXRERIAActionID_Enum.SendToContact_PublicNotes, "Public Notes"))
          mCol.Add(New AccIXRERIAMenu(IXRERIAActionID_Enum.SendToContact_Clipboard, "From Clipboard"))
        Case IXRERIAMenuType_Enum.SendToNewContact
          mCol.Add(New AccIXRERIAMenu(IXRERIAActionID_Enum.SendToNewContact_NameOnFirstLine, "Name on first line"))
          mCol.Add(New AccIXRERIAMenu(IXRERIAActionID_Enum.SendToNewContact_CompanyOnFirstLine, "Company on first line"))
          mCol.Add(New AccIXRERIAMenu(IXRERIAActionID_Enum.SendToNewContact_NameThenCompany, "Name then Company"))
          mCol.Add(New AccIXRERIAMenu(IXRERIAActionID_Enum.SendToNewContact_CompanyThenName, "Company then Name"))
          mCol.Add(New AccIXRERIAMenu(IXRERIAActionID_Enum.SendToNewContact_Email, "Email"))
          mCol.Add(New AccIXRERIAMenu(IXRERIAActionID_Enum.SendToNewContact_Web, "Website"))
          mCol.Add(New AccIXRERIAMenu(IXRERIAActionID_Enum.SendToNewContact_PublicNotes, "Public Notes"))
          mCol.Add(New AccIXRERIAMenu(IXRERIAActionID_Enum.SendToNewContact_Clipboard, "From Clipboard"))
        ' PhoneBook, Calendar and the unlisted IxreriaScript have no sub-items, so the list is left
        ' empty.
        Case IXRERIAMenuType_Enum.PhoneBook
        Case IXRERIAMenuType_Enum.Calendar
      End Select
    Catch ex As Exception
      ' The message is stored with the method name as a prefix instead of being rethrown, so the
      ' caller has to read ErrorDescription to notice the failure.
      msErrorDescription = "Error in LoadMenus: " & ex.Message
    End Try
  End Function
End Class
