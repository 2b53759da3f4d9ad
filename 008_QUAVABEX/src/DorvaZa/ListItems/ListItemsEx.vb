' Holds an editable list of strings, with a user ID and a change flag. Selection never hands out
' Nothing, because the setter swaps Nothing for an empty list and the getter creates one on first
' use, so the other methods can use the list directly. SelectionAdd and SelectionDelete set
' IsChanged. ClearSelection, CleanList and assigning Selection leave it alone, and nothing here
' resets it.
Namespace DorvaZa.ListItems
Public Class ListItemsEx
   Property UserID As String
   Private mSelection As List(Of String)
   Property Selection As List(Of String)
      Set(ByVal value As List(Of String))
         If value Is Nothing Then
            mSelection = New List(Of String)
         Else
            ' The caller's list object itself is kept, not a copy, so later changes the caller
            ' makes to it show up here.
            mSelection = value
         End If
      End Set
      Get
         If mSelection Is Nothing Then mSelection = New List(Of String)
         Return mSelection
      End Get
   End Property
   ReadOnly Property Count As Integer
      Get
         If mSelection Is Nothing Then
            Return 0
         Else
            Return mSelection.Count
         End If
      End Get
   End Property

   Property IsChanged As Boolean

#Region "Init"
   Public Sub New()

      Selection = New List(Of String)
   End Sub
#End Region
#Region "Methods"
   Public Sub ClearSelection()
      Selection = New List(Of String)
   End Sub
   Public Sub SelectionAdd(ByVal NewSelection As String, Optional ByVal Index As Integer = -1)
      'Eintrag erzeugen
      If Selection Is Nothing Then Selection = New List(Of String)
      If NewSelection Is Nothing Then NewSelection = ""
      ' An index outside the list, including the default -1, appends. For example, with 3 items,
      ' Index 3 or 7 appends, while Index 1 inserts before the second item.
      If Index < 0 OrElse Index >= Selection.Count Then
         Selection.Add(NewSelection)
      Else
         Selection.Insert(Index, NewSelection)
      End If
      Me.IsChanged = True
   End Sub
   Public Sub SelectionDelete(ByVal Index As Integer)
      'Nur loeschen, wenn Liste befuellt ist und der Index stimmt
      If Selection?.Count > 0 AndAlso Index >= 0 AndAlso Index < Selection.Count Then
         Selection.RemoveAt(Index)
         Me.IsChanged = True
      End If
   End Sub
   Public Sub CleanList()
      If Selection Is Nothing Then
         Selection = New List(Of String)
      Else
         If Selection.Count > 0 Then
            For i As Integer = 0 To Selection.Count - 1
               ' Only Nothing entries are replaced; blank or whitespace strings stay. Nothing
               ' entries can only come from a list assigned through Selection, since SelectionAdd
               ' stores "" instead.
               If Selection.Item(i) Is Nothing Then Selection(i) = ""
            Next i
         End If
      End If
   End Sub

   Public Function IsValueInSelection(ByVal sValue As String) As Boolean
      'Laufvariable Parameter fuer Predicate
      Dim sLookFor As String

      Try
      If Me.Selection?.Count > 0 Then
         sLookFor = sValue
         ' The match ignores case, so "abc" finds "ABC". Find returns the matched element itself,
         ' so searching for Nothing when the list holds a Nothing entry also yields Nothing and
         ' gives False.
         Return Me.Selection.Find(Function(p) String.Equals(p, sLookFor, StringComparison.OrdinalIgnoreCase)) IsNot Nothing
      Else
         Return False
      End If
      Catch
         Return False
      End Try

   End Function

#End Region
End Class
End Namespace
