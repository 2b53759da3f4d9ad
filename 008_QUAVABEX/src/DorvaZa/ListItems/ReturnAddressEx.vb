' Stores return addresses as single list entries of the form description, tab, address, reusing
' the base class's list and change flag. SelectionAdd2 and SelectionUpdate build entries, the
' default indexer and SelectionAddress split them at the first tab, and IsDescInSelection locates
' an entry by its description.
Namespace DorvaZa.ListItems
Public Class ReturnAddressEx
   Inherits ListItemsEx

   Default ReadOnly Property SelectionDescription(ByVal Index As Integer) As String
      Get
         Dim sDesc As String = Me.Selection(Index)
         If String.IsNullOrWhiteSpace(sDesc) Then
            Return ""
         Else
            ' The text before the first tab is the description. An entry without a tab counts
            ' wholly as description, so "Home" + tab + "Main St" gives "Home".
            Dim iTab As Integer = sDesc.IndexOf(vbTab)
            If iTab >= 0 Then
               sDesc = sDesc.Substring(0, iTab)
            End If
            Return sDesc
         End If
      End Get
   End Property
   ReadOnly Property SelectionAddress(ByVal Index As Integer) As String
      Get
         Dim sAddress As String = Me.Selection(Index)
         If String.IsNullOrWhiteSpace(sAddress) Then
            Return ""
         Else
            Dim iTab As Integer = sAddress.IndexOf(vbTab)
            If iTab >= 0 Then
               ' Everything after the first tab, further tabs included, is the address. An entry
               ' with no tab has no address and yields "".
               sAddress = sAddress.Substring(iTab + 1)
            Else
               sAddress = ""
            End If
            Return sAddress
         End If
      End Get
   End Property

   Public Sub SelectionAdd2(ByVal sDesc As String, ByVal sAddress As String, Optional ByVal Index As Integer = -1)
      ' sAddress must not be Nothing. Doubled line breaks collapse to single ones and one trailing
      ' break is dropped, so "A", two breaks, "B", one break becomes "A", one break, "B".
      sAddress = sAddress.Replace(Environment.NewLine & Environment.NewLine, Environment.NewLine)
      If sAddress.EndsWith(Environment.NewLine) Then
         sAddress = sAddress.Substring(0, sAddress.Length - Environment.NewLine.Length)
      End If
      SelectionAdd(sDesc & vbTab & sAddress, Index)
   End Sub
   Public Sub SelectionUpdate(ByVal Index As Integer, ByVal sDesc As String, ByVal sAddress As String)
      ' Unlike SelectionAdd2, the address is stored unchanged, IsChanged is not set, and Index
      ' must lie within the list.
      Selection(Index) = sDesc & vbTab & sAddress
   End Sub
   Public Function IsDescInSelection(ByVal sDesc As String, Optional ByRef lIndex As Integer = 0) As Boolean
      On Error Resume Next
      Dim blReturnValue As Boolean = False
      lIndex = -1

      If Me.Selection?.Count > 0 Then
         If Not String.IsNullOrWhiteSpace(sDesc) Then
            ' Appending the tab forces a whole-description match: "Home" finds "Home" + tab +
            ' "..." but not "Homeoffice" + tab + "...". Case is ignored, and lIndex stays -1 when
            ' nothing is found.
            Dim sLookFor As String = sDesc & vbTab
            For iMyCount As Integer = 0 To Me.Selection.Count - 1
               If Me.Selection(iMyCount) IsNot Nothing AndAlso Me.Selection(iMyCount).ToUpper.StartsWith(sLookFor, StringComparison.OrdinalIgnoreCase) Then
                  blReturnValue = True
                  lIndex = iMyCount
                  Exit For
               End If
            Next
         End If
      End If

      Return blReturnValue
   End Function

End Class
End Namespace
