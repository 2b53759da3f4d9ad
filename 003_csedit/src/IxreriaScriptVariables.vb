''' <summary>
''' Keeps script variables in a keyed collection whose keys are the upper-cased variable names, so
''' lookups and removals by name ignore case. The inner collection is created lazily on the first
''' Add or enumeration. ClearData drops it entirely, after which Count reports zero and lookups
''' return Nothing until something is added again. Index and key accessors check validity first,
''' returning Nothing or doing nothing for out-of-range or unknown input.
''' </summary>
Public Class IxreriaScriptVariables
    Implements System.Collections.IEnumerable

    'this collection houses all of the PocketBreeze script variables
    'This will be used by the command statements that request the list of variables
    Protected myCol As MyCollection


    Public Sub New()
        MyBase.New()

    End Sub
    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        If myCol Is Nothing Then
            myCol = New MyCollection
        End If
        Return myCol.GetEnumerator
    End Function
    Public Sub ClearData()
        myCol = Nothing
    End Sub

#Region " Properties "
    Public ReadOnly Property Count() As Integer
        Get
            If myCol IsNot Nothing Then
                Return myCol.Count
            Else
                Return 0
            End If
        End Get
    End Property
    Public Function IsIndexValid(ByVal index As Integer) As Boolean
        If (myCol IsNot Nothing) AndAlso (myCol.Count > index) AndAlso (index >= 0) Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsKeyValid(ByVal key As String) As Boolean
        If (myCol IsNot Nothing) AndAlso (myCol.Count > 0) Then
            ' Add stores keys upper-cased, so the probe is upper-cased too; for example "count"
            ' finds a variable named "Count".
            Return myCol.Contains(key.ToUpper)
        Else
            Return False
        End If
    End Function
#End Region

#Region " Methods"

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
    Public Function ItemByIndex(ByVal index As Integer) As IxreriaScriptVariable
        If (myCol IsNot Nothing) AndAlso (myCol.Count > index) AndAlso (index >= 0) Then
            Return myCol(index)
        Else
            Return Nothing
        End If
    End Function
    Public Function ItemByKey(ByVal key As String) As IxreriaScriptVariable
        If Me.IsKeyValid(key) Then
            Return myCol.Item(key.ToUpper)
        Else
            Return Nothing
        End If
    End Function
    Public Sub Add(ByVal obj As IxreriaScriptVariable)
        If myCol Is Nothing Then
            myCol = New MyCollection
        End If
        ' Key is overwritten from Name so that GetKeyForItem yields the upper-cased name; a second
        ' variable whose name differs only in case gets the same key, and KeyedCollection rejects
        ' it with an ArgumentException.
        obj.Key = obj.Name.ToUpper
        myCol.Add(obj)
    End Sub
#End Region

#Region " Base Collection "
    Public Class MyCollection
        Inherits System.Collections.ObjectModel.KeyedCollection(Of String, IxreriaScriptVariable)
        Public Sub New()
            MyBase.New()
        End Sub
        ''' <summary>
        ''' KeyedCollection calls this during Add to index the item, so Key must already be set when
        ''' Add is called.
        ''' </summary>
        Protected Overrides Function GetKeyForItem(ByVal item As IxreriaScriptVariable) As String
            Return item.Key
        End Function
    End Class
#End Region


End Class
