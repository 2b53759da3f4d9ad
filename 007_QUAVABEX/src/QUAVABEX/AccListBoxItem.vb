' Wraps a display string together with an integer, a key and a description so they can be stored
' as one list entry. The property setters turn Nothing into an empty string, and every constructor
' goes through them or assigns "", so the three text values are never Nothing. ToString returns
' the display text, which is what list controls show, and equality also looks only at that text.
Namespace QUAVABEX
Public Class AccListBoxItem

    Private m_ItemData As Integer
    Private m_ItemKey As String
    Private m_ItemString As String
    Private m_ItemDescription As String

    Public Sub New(sItemString As String)
        ItemString = sItemString
        m_ItemData = 0
        m_ItemKey = ""
        m_ItemDescription = ""
    End Sub

    Public Sub New(sItemString As String, iItemData As Integer)
        ItemString = sItemString
        ItemData = iItemData
        m_ItemKey = ""
        m_ItemDescription = ""
    End Sub

    Public Sub New(sItemString As String, iItemData As Integer, sItemKey As String)
        ItemString = sItemString
        ItemData = iItemData
        ItemKey = sItemKey
        m_ItemDescription = ""
    End Sub

    Public Sub New(sItemString As String, sItemKey As String)
        ItemString = sItemString
        m_ItemData = 0
        ItemKey = sItemKey
        m_ItemDescription = ""
    End Sub

    Public Sub New(sItemString As String, iItemData As Integer, sItemKey As String, sItemDescription As String)
        ItemString = sItemString
        m_ItemData = iItemData
        ItemKey = sItemKey
        ItemDescription = sItemDescription
    End Sub

    Public Sub New(sItemString As String, sItemKey As String, sItemDescription As String)
        ItemString = sItemString
        m_ItemData = 0
        ItemKey = sItemKey
        ItemDescription = sItemDescription
    End Sub

    ''' <summary>
    ''' Copies through the property setters; a Nothing source gives an empty item with ItemData 0.
    ''' </summary>
    Public Sub New(li As AccListBoxItem)
        If Not li Is Nothing Then
            With li
                ItemString = .ItemString
                ItemData = .ItemData
                ItemKey = .ItemKey
                ItemDescription = .ItemDescription
            End With
        Else
            m_ItemString = ""
            m_ItemData = 0
            m_ItemKey = ""
            m_ItemDescription = ""
        End If
    End Sub

    Public Property ItemData As Integer
        Get
            Return m_ItemData
        End Get
        Set(ByVal value As Integer)
            m_ItemData = value
        End Set
    End Property

    Public Property ItemString As String
        Get
            Return m_ItemString
        End Get
        Set(ByVal value As String)
            If Not value Is Nothing Then
                m_ItemString = value
            Else
                m_ItemString = ""
            End If
        End Set
    End Property

    Public Property ItemKey As String
        Get
            Return m_ItemKey
        End Get
        Set(ByVal value As String)
            If Not value Is Nothing Then
                m_ItemKey = value
            Else
                m_ItemKey = ""
            End If
        End Set
    End Property

    Public Property ItemDescription As String
        Get
            Return m_ItemDescription
        End Get
        Set(ByVal value As String)
            If Not value Is Nothing Then
                m_ItemDescription = value
            Else
                m_ItemDescription = ""
            End If
        End Set
    End Property

    Public Overrides Function ToString() As String
        Return m_ItemString
    End Function

    ''' <summary>
    ''' Compares the other object's ToString with ItemString. Items with equal text but different
    ''' keys or data are therefore equal, and a plain String with the same text also matches.
    ''' </summary>
    Public Overrides Function Equals(obj As Object) As Boolean
        Return obj IsNot Nothing AndAlso obj.ToString = m_ItemString
    End Function
End Class
End Namespace
