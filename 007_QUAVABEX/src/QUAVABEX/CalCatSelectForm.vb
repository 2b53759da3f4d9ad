Namespace QUAVABEX
''' <summary>
''' Picks the categories of an appointment or task. The active categories are listed with the
''' item's own ticked; OK writes the ticks back into the item's list, keeping its inactive
''' categories, and sets IsChanged when the list changed.
''' </summary>
Public Class CalCatSelectForm

    Public Property IsChanged As Boolean
    Public Property ErrorDescription As String = ""

    Private mActiveCatList As List(Of FormModels.CalCatItem)
    Private mCatList As List(Of FormModels.CalCatItem)

    ''' <summary>
    ''' Returns 0, or -1 with ErrorDescription when either list is missing.
    ''' </summary>
    Public Function SetupForm(ByVal activeCatList As List(Of FormModels.CalCatItem), ByVal catList As List(Of FormModels.CalCatItem)) As Integer
        If activeCatList Is Nothing OrElse catList Is Nothing Then
            ErrorDescription = "There are no categories to select."
            Return -1
        End If
        mActiveCatList = activeCatList
        mCatList = catList
        IsChanged = False
        lstCats.Items.Clear()
        For Each uCat As FormModels.CalCatItem In activeCatList
            lstCats.Items.Add(uCat, IsLinked(uCat.CalCatID))
        Next
        Return 0
    End Function

    Private Function IsLinked(ByVal sCatID As String) As Boolean
        Return mCatList.Exists(Function(c) String.Equals(c.CalCatID, sCatID, StringComparison.OrdinalIgnoreCase))
    End Function

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        For i As Integer = 0 To lstCats.Items.Count - 1
            Dim uCat As FormModels.CalCatItem = DirectCast(lstCats.Items(i), FormModels.CalCatItem)
            Dim bChecked As Boolean = lstCats.GetItemChecked(i)
            If bChecked AndAlso Not IsLinked(uCat.CalCatID) Then
                mCatList.Add(uCat.Copy(New FormModels.CalCatItem))
                IsChanged = True
            ElseIf Not bChecked AndAlso IsLinked(uCat.CalCatID) Then
                mCatList.RemoveAll(Function(c) String.Equals(c.CalCatID, uCat.CalCatID, StringComparison.OrdinalIgnoreCase))
                IsChanged = True
            End If
        Next
        DialogResult = DialogResult.OK
        Close()
    End Sub
End Class
End Namespace
