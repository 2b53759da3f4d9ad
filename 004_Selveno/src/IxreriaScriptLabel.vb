''' <summary>
''' Keeps labels, each with a name and a line index, in a list keyed by the upper-cased name so that
''' lookups ignore case. A new label starts with an empty Key and Name and a LineIndex of -1, and
''' IxreriaScriptLabels.Add derives Key from Name. The inner collection is created on the first Add
''' or enumeration and is dropped by ClearData. The index and key members return Nothing or do
''' nothing on bad input instead of throwing.
''' </summary>
Public Class IxreriaScriptLabel
    Public Property Key As String
    Public Property Name As String
    Public Property LineIndex As Integer

    Public Sub New()
        Key = ""
        Name = ""
        ' -1 marks a label that has no line assigned yet.
        LineIndex = -1
    End Sub
End Class

Public Class IxreriaScriptLabels
    Implements IEnumerable

    Public Class MyCollection
        Inherits ObjectModel.KeyedCollection(Of String, IxreriaScriptLabel)
        Protected Overrides Function GetKeyForItem(ByVal item As IxreriaScriptLabel) As String
            Return item.Key
        End Function
    End Class

    Protected myCol As MyCollection

    Public Function GetEnumerator() As System.Collections.IEnumerator _
                     Implements System.Collections.IEnumerable.GetEnumerator

        If myCol Is Nothing Then
            myCol = New IxreriaScriptLabels.MyCollection
        End If

        Return myCol.GetEnumerator
    End Function

    Public Sub ClearData()
        myCol = Nothing
    End Sub

    ReadOnly Property Count() As Integer
        Get
            If myCol IsNot Nothing Then
                Return myCol.Count
            Else
                Return 0
            End If
        End Get
    End Property

    Public Function IsIndexValid(ByVal index As Integer) As Boolean
        If myCol IsNot Nothing AndAlso myCol.Count > index AndAlso index >= 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Upper-casing the argument matches the keys that Add stores.
    ''' </summary>
    Public Function IsKeyValid(ByVal key As String) As Boolean
        If myCol IsNot Nothing AndAlso myCol.Count > 0 Then
            Return myCol.Contains(key.ToUpper)
        Else
            Return False
        End If
    End Function

    Public Sub Remove(ByVal index As Integer)
        If IsIndexValid(index) Then
            myCol.RemoveAt(index)
        End If
    End Sub

    Public Sub Remove(ByVal key As String)
        If IsKeyValid(key) Then
            myCol.Remove(key.ToUpper)
        End If
    End Sub

    Public Function ItemByIndex(ByVal index As Integer) As IxreriaScriptLabel
        If myCol IsNot Nothing AndAlso myCol.Count > index AndAlso index >= 0 Then
            Return myCol.Item(index)
        Else
            Return Nothing
        End If
    End Function

    Public Function ItemByKey(ByVal key As String) As IxreriaScriptLabel
        If IsKeyValid(key) Then
            Return myCol.Item(key.ToUpper)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Unlike IxreriaScriptFiles.Add, this takes a typed label, so there is no type filter. A
    ''' second label whose name matches in any case makes KeyedCollection throw ArgumentException.
    ''' The key stays fixed if Name changes later.
    ''' </summary>
    Public Sub Add(ByVal obj As IxreriaScriptLabel)

        If myCol Is Nothing Then
            myCol = New IxreriaScriptLabels.MyCollection
        End If
        obj.Key = obj.Name.ToUpper
        myCol.Add(obj)

    End Sub

End Class
