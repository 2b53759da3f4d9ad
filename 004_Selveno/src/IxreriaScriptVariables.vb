Imports System.Collections.ObjectModel

''' <summary>
''' Variables are keyed by their upper-cased name and every lookup upper-cases its key, so names
''' match in any case. The inner collection is created on first Add or enumeration.
''' </summary>
Public Class IxreriaScriptVariables


    Implements IEnumerable


    Protected myCol As MyCollection

    ' Provides the IEnumerable interface--enables For Each.
    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        If myCol Is Nothing Then myCol = New MyCollection
        Return myCol.GetEnumerator
    End Function

    Public Class MyCollection
        Inherits KeyedCollection(Of String, IxreriaScriptVariable)

        ' Return the key for the specified object.
        Protected Overrides Function GetKeyForItem(ByVal item As IxreriaScriptVariable) As String
            Return item.Key
        End Function
    End Class

    Public Sub ClearData()
        myCol = Nothing
    End Sub

    Public ReadOnly Property Count() As Int32
        Get
            If myCol IsNot Nothing Then Return myCol.Count Else Return 0
        End Get
    End Property

    'Does collection have an item at the specified index?
    Public Function IsIndexValid(ByVal index As Int32) As Boolean
        If myCol IsNot Nothing AndAlso myCol.Count > index AndAlso index >= 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    'Does collection have an item with specified key?
    Public Function IsKeyValid(ByVal key As String) As Boolean
        If myCol IsNot Nothing AndAlso myCol.Count > 0 Then
            Return myCol.Contains(key.ToUpper)
        Else
            Return False
        End If
    End Function

    'Removes the item at the specified index.
    Public Sub Remove(ByVal index As Int32)
        ' Out-of-range indexes and unknown keys are ignored rather than raising.
        If IsIndexValid(index) Then myCol.RemoveAt(index)
    End Sub

    'Removes the item at the specified key.
    Public Sub Remove(ByVal key As String)
        If IsKeyValid(key) Then myCol.Remove(key.ToUpper)
    End Sub

    'Returns the item at the specified index.
    Public Function ItemByIndex(ByVal index As Int32) As IxreriaScriptVariable
        ' Returns Nothing instead of throwing for a bad index; ItemByKey does the same for an
        ' unknown key.
        If myCol IsNot Nothing AndAlso myCol.Count > index AndAlso index >= 0 Then
            Return myCol.Item(index)
        Else
            Return Nothing
        End If
    End Function


    'Returns the item at the specified key.
    Public Function ItemByKey(ByVal key As String) As IxreriaScriptVariable
        If IsKeyValid(key) Then
            Return myCol.Item(key.ToUpper)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Overwrites obj.Key with the upper-cased Name. A second variable with the same name makes
    ''' KeyedCollection.Add throw ArgumentException.
    ''' </summary>
    Public Sub Add(ByVal obj As IxreriaScriptVariable)
        If myCol Is Nothing Then
            myCol = New MyCollection()
        End If
        obj.Key = obj.Name.ToUpper
        myCol.Add(obj)
    End Sub


End Class
