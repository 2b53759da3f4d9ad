' Resolves a list of contact IDs by sending selection criteria to the email-marketing contact
' search API and keeping the returned IDs for indexed access. GetContacts checks the caller's
' parallel selection arrays and copies them into private fields. myGetContacts then turns each
' position into one search item and calls the service. Results are read through ContactCount and
' the default ContactEid indexer, and ContactsLoaded reports success. Failures come back as
' negative codes, with the text in ErrorDescription.
Imports DorvaZa.EmailMarketing
Imports System.Windows.Forms

Namespace QUAVABEX

Public Class AccEMContactsApi

#Region " Public Properties "

  Public Property ErrorDescription As String

  ''' <summary>
  ''' Attached only to selection entries whose type is SearchResult; entries of other types never
  ''' read it.
  ''' </summary>
  Public Property SearchResult As List(Of String) = Nothing
  Public Property WebsiteID As String = ""
  ''' <summary>
  ''' Passed unchanged into the search request, together with WebsiteID.
  ''' </summary>
  Public Property RemoveWebsiteUnsubscribes As Boolean = True

  Enum SelectType_Enum
    Folder = 0
    Category = 1
    MailingList = 2
    SearchResult = 3
    SentEmailCampaign = 4
    MarketingWebsite = 5
    SentEmailCampaignGroup = 6
  End Enum

#End Region

#Region " Private Properties "

  Private mbContactsLoaded As Boolean = False
  Private miContactCount As Integer = 0
  ''' <summary>
  ''' Filled from the service reply; ContactCount, not the array length, sets the range of valid
  ''' indexes.
  ''' </summary>
  Private msContactEids() As String = Nothing
  Private miSelectCount As Integer = 0
  ''' <summary>
  ''' The four selection arrays are parallel: position i in each one describes the same search item.
  ''' </summary>
  Private msSelectIDs() As String = Nothing
  Private msSelectIDs2() As String = Nothing
  Private miSelectTypes() As SelectType_Enum = Nothing
  Private mbSelectIsRemove() As Boolean
  Private mbCanceled As Boolean = False
  Private mbAddDoEvents As Boolean = False

#End Region

#Region " Public Properties "

  Property Canceled() As Boolean
    Get
      Return (mbCanceled)
    End Get
    Set(value As Boolean)
      mbCanceled = value
    End Set
  End Property

  Property AddDoEvents() As Boolean
    Get
      Return (mbAddDoEvents)
    End Get
    Set(value As Boolean)
      mbAddDoEvents = value
    End Set
  End Property

  Property ContactsLoaded() As Boolean
    Get
      Return (mbContactsLoaded)
    End Get
    Set(value As Boolean)
      mbContactsLoaded = value
    End Set
  End Property

  ReadOnly Property ContactCount() As Integer
    Get
      Return (miContactCount)
    End Get
  End Property

  ''' <summary>
  ''' Out-of-range or unloaded access returns an empty string instead of throwing; for example, with
  ''' 5 contacts, index 5 or -1 gives "".
  ''' </summary>
  Default ReadOnly Property ContactEid(ByVal i As Integer) As String
    Get
      If i >= 0 AndAlso i < miContactCount AndAlso msContactEids IsNot Nothing AndAlso i <= msContactEids.GetUpperBound(0) Then
        Return (msContactEids(i))
      Else
        Return ("")
      End If
    End Get
  End Property

#End Region

#Region " Public Methods "

  Public Function GetContacts(ByVal iSelectCount As Integer, sSelectIDs() As String, sSelectIDs2() As String, iSelectTypes() As SelectType_Enum, bSelectIsRemove() As Boolean) As Integer
    Dim lRet As Integer

    Try
      Me.ErrorDescription = ""

      mbContactsLoaded = False
      miContactCount = 0
      msContactEids = Nothing

      miSelectCount = 0
      msSelectIDs = Nothing
      msSelectIDs2 = Nothing
      miSelectTypes = Nothing

      ' Each array must reach index iSelectCount - 1. For iSelectCount = 3, every array needs an
      ' upper bound of at least 2; longer arrays are accepted and their extra entries ignored.
      If iSelectCount <= 0 OrElse sSelectIDs Is Nothing OrElse sSelectIDs2 Is Nothing OrElse iSelectTypes Is Nothing OrElse bSelectIsRemove Is Nothing OrElse iSelectCount - 1 > sSelectIDs.GetUpperBound(0) OrElse iSelectCount - 1 > sSelectIDs2.GetUpperBound(0) OrElse iSelectCount - 1 > iSelectTypes.GetUpperBound(0) OrElse iSelectCount - 1 > bSelectIsRemove.GetUpperBound(0) Then
        lRet = -512
        Me.ErrorDescription = "Unable to get the contacts. Selection values are invalid."
      Else
        ' The arrays are copied element by element, so later changes to the caller's arrays do not
        ' alter the selection used by the search.
        miSelectCount = iSelectCount
        ReDim msSelectIDs(miSelectCount - 1)
        ReDim msSelectIDs2(miSelectCount - 1)
        ReDim miSelectTypes(miSelectCount - 1)
        ReDim mbSelectIsRemove(miSelectCount - 1)
        For i As Integer = 0 To miSelectCount - 1
          msSelectIDs(i) = sSelectIDs(i)
          msSelectIDs2(i) = sSelectIDs2(i)
          miSelectTypes(i) = iSelectTypes(i)
          mbSelectIsRemove(i) = bSelectIsRemove(i)
        Next i

      End If

      ' lRet starts at 0, the Integer default, so the search runs only when the validation above
      ' did not set -512.
      If lRet = 0 Then lRet = myGetContacts()

    Catch ex As Exception
      lRet = -246

      Me.ErrorDescription = "Error in GetContacts: " & ex.ToString

    End Try

    Return (lRet)
  End Function

  Private Function myGetContacts() As Integer
    Dim lRet As Integer

    Try
      mbContactsLoaded = False
      miContactCount = 0
      msContactEids = Nothing

      Dim lstSrchItems As New List(Of ContactSearchItem)
      For index As Integer = 0 To miSelectCount - 1
        Dim siItem As New ContactSearchItem
        With siItem
          .SearchID = msSelectIDs(index)
          .SearchID2 = msSelectIDs2(index)
          .SearchType = miSelectTypes(index)
          .IsRemove = mbSelectIsRemove(index)
          If miSelectTypes(index) = SelectType_Enum.SearchResult Then
            .ContactIDs = Me.SearchResult
          End If

        End With
        lstSrchItems.Add(siItem)
      Next

      Dim uRequest = New ContactSearchRequest() With {
        .aid = ApiCredentials.gApiAid,
        .sid = ApiCredentials.gApiSid,
        .tzid = TimeZoneInfo.Local.Id,
        .SearchItems = lstSrchItems,
        .RemoveWebsiteUnsubscribes = Me.RemoveWebsiteUnsubscribes,
        .WebsiteID = Me.WebsiteID
      }
      Dim uClient As New OaApiClient.EmailMarketing.ContactSearch(ApiHttpClient.gApiHttpClient)
      ' A nonzero DoAction result is treated as a transport failure, and its HTTP error text is
      ' kept.
      If uClient.DoAction(uRequest) <> 0 Then
        Me.ErrorDescription = uClient.HttpError.Message
        lRet = -101
      Else
        Dim uResults As ContactSearchResult = uClient.ResultObject
        If uResults.PermissionDenied Then
          Me.ErrorDescription = "Permission denied"
          lRet = -102

        Else
          ' When ContactIDs is Nothing, the null-conditional Count yields Nothing and the
          ' comparison is not True, so the else branch runs; a missing list and an empty list both
          ' end with zero contacts.
          If uResults.ContactIDs?.Count > 0 Then
            msContactEids = uResults.ContactIDs.ToArray()
            miContactCount = msContactEids.Count
          Else
            ReDim msContactEids(0)
            miContactCount = 0
          End If
        End If
      End If

    Catch ex As Exception
      lRet = -1915

      Me.ErrorDescription = "Error in myGetContacts: " & ex.ToString

    End Try

    ' GetContacts never clears Canceled, so while it is True even a successful search leaves
    ' ContactsLoaded False.
    If lRet = 0 AndAlso mbCanceled = False Then mbContactsLoaded = True

    Return (lRet)
  End Function

#End Region

End Class

End Namespace
