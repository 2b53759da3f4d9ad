Imports System.Runtime.InteropServices

Namespace QUAVABEX
''' <summary>
''' ProgId keeps the COM name apart from the file name; COM callers use this string, not the class
''' name.
''' </summary>
<ProgId("ReminderItemEventArgs_NET.ReminderItemEventArgs")> _
Public NotInheritable Class ReminderItemEventArgs
    Inherits EventArgs

    Public ReminderID As String
    Public ItemID As String
    ''' <summary>
    ''' IsAppt, IsAllDay and IsTask are independent flags, and nothing here stops several being set
    ''' together.
    ''' </summary>
    Public IsAppt As Boolean
    Public IsAllDay As Boolean
    Public IsTask As Boolean
    Public StartDate As Date
    ''' <summary>
    ''' The four snooze units are kept apart and never combined, so 90 minutes stays 90 minutes and
    ''' is not turned into hours.
    ''' </summary>
    Public SnoozeMinutes As Integer
    Public SnoozeDays As Integer
    Public SnoozeWeeks As Integer
    Public SnoozeMonths As Integer

    Public Sub New(sReminderID As String, ItemID As String, _
                   bIsAppt As Boolean, bIsAllDay As Boolean, bIsTask As Boolean, _
                   dStartDate As Date, _
                   iSnoozeMinutes As Integer, iSnoozeDays As Integer, iSnoozeWeeks As Integer, iSnoozeMonths As Integer)
        Me.ReminderID = sReminderID
        ' Me. is required because the parameter ItemID hides the field of the same name; without
        ' it the parameter is assigned to itself and the field stays Nothing.
        Me.ItemID = ItemID
        Me.IsAppt = bIsAppt
        Me.IsAllDay = bIsAllDay
        Me.IsTask = bIsTask
        Me.StartDate = dStartDate
        Me.SnoozeMinutes = iSnoozeMinutes
        Me.SnoozeDays = iSnoozeDays
        Me.SnoozeWeeks = iSnoozeWeeks
        Me.SnoozeMonths = iSnoozeMonths
    End Sub
End Class


#Region "Reference Class for Snooze values"
''' <summary>
''' Pseudo-class to treat ItemString and SnoozeMinutes like a coherent 
''' whole (receptacle object with no real functionality)
''' </summary>

Public Class ReminderSnooze
    ''' <summary>
    ''' The four snooze units are stored as given, with no range check or conversion between them.
    ''' </summary>
    Private m_ItemSnoozeMinutes As Integer
    Private m_ItemSnoozeDays As Integer
    Private m_ItemSnoozeWeeks As Integer
    Private m_ItemSnoozeMonths As Integer
    Private m_ItemString As String = ""

    ''' <summary>
    ''' Default constructor setting ItemString and zero minutes snooze
    ''' </summary>
    ''' <param name="sItemString">Reminder control ItemString</param>
    Public Sub New(ByVal sItemString As String)
        Me.m_ItemString = sItemString
        ' Each overload sets every unit it does not take to zero, so all units are always defined.
        m_ItemSnoozeMinutes = 0
        m_ItemSnoozeDays = 0
        m_ItemSnoozeWeeks = 0
        m_ItemSnoozeMonths = 0
    End Sub

    ''' <summary>
    ''' Overloaded constructor with minute delay explicitly assigned
    ''' </summary>
    ''' <param name="sItemString">Reminder control ItemString</param>
    ''' <param name="iItemSnoozeMinutes">SnoozeMinutes of Reminder control</param>
    Public Sub New(ByVal sItemString As String, ByVal iItemSnoozeMinutes As Integer)
        Me.m_ItemString = sItemString
        Me.m_ItemSnoozeMinutes = iItemSnoozeMinutes
        m_ItemSnoozeDays = 0
        m_ItemSnoozeWeeks = 0
        m_ItemSnoozeMonths = 0
    End Sub

    ''' <summary>
    ''' Overloaded constructor including day delay
    ''' </summary>
    Public Sub New(ByVal sItemString As String, ByVal iItemSnoozeMinutes As Integer, ByVal iItemSnoozeDays As Integer)
        ' For example, New ReminderSnooze("Lunch", 10, 1) gives 10 minutes, 1 day, 0 weeks and 0
        ' months.
        Me.m_ItemString = sItemString
        Me.m_ItemSnoozeMinutes = iItemSnoozeMinutes
        Me.m_ItemSnoozeDays = iItemSnoozeDays
        m_ItemSnoozeWeeks = 0
        m_ItemSnoozeMonths = 0
    End Sub

    ''' <summary>
    ''' Overloaded constructor including week delay
    ''' </summary>
    Public Sub New(ByVal sItemString As String, ByVal iItemSnoozeMinutes As Integer, ByVal iItemSnoozeDays As Integer, ByVal iItemSnoozeWeeks As Integer)
        Me.m_ItemString = sItemString
        Me.m_ItemSnoozeMinutes = iItemSnoozeMinutes
        Me.m_ItemSnoozeDays = iItemSnoozeDays
        Me.m_ItemSnoozeWeeks = iItemSnoozeWeeks
        m_ItemSnoozeMonths = 0
    End Sub

    ''' <summary>
    ''' Overloaded constructor including month delay
    ''' </summary>
    Public Sub New(ByVal sItemString As String, ByVal iItemSnoozeMinutes As Integer, ByVal iItemSnoozeDays As Integer, ByVal iItemSnoozeWeeks As Integer, ByVal iItemSnoozeMonths As Integer)
        Me.m_ItemString = sItemString
        Me.m_ItemSnoozeMinutes = iItemSnoozeMinutes
        Me.m_ItemSnoozeDays = iItemSnoozeDays
        Me.m_ItemSnoozeWeeks = iItemSnoozeWeeks
        Me.m_ItemSnoozeMonths = iItemSnoozeMonths
    End Sub

    ''' <summary>
    ''' SnoozeMinutes data
    ''' </summary>
    ''' <value>integer</value>
    ''' <returns>SnoozeMInutes</returns>
    Public Property ItemMinutes() As Integer
        Get
            Return m_ItemSnoozeMinutes
        End Get
        Set(value As Integer)
            m_ItemSnoozeMinutes = value
        End Set
    End Property

    ''' <summary>
    ''' SnoozeDays data
    ''' </summary>
    ''' <value>integer</value>
    ''' <returns>SnoozeDays</returns>
    Public Property ItemDays() As Integer
        Get
            Return m_ItemSnoozeDays
        End Get
        Set(value As Integer)
            m_ItemSnoozeDays = value
        End Set
    End Property


    ''' <summary>
    ''' SnoozeWeeks data
    ''' </summary>
    ''' <value>integer</value>
    ''' <returns>SnoozeWeeks</returns>
    Public Property ItemWeeks() As Integer
        Get
            Return m_ItemSnoozeWeeks
        End Get
        Set(value As Integer)
            m_ItemSnoozeWeeks = value
        End Set
    End Property

    ''' <summary>
    ''' SnoozeMonths data
    ''' </summary>
    ''' <value>integer</value>
    ''' <returns>SnoozeMonths</returns>
    Public Property ItemMonths() As Integer
        Get
            Return m_ItemSnoozeMonths
        End Get
        Set(value As Integer)
            m_ItemSnoozeMonths = value
        End Set
    End Property


    ''' <summary>
    ''' ItemString data
    ''' </summary>
    ''' <value>ItemString</value>
    ''' <returns>String ItemString</returns>
    Public Property ItemString() As String
        Get
            Return m_ItemString
        End Get
        Set(value As String)
            m_ItemString = value
        End Set
    End Property

    ''' <summary>
    ''' Override the standard ToString() method so we get the ItemString in listboxes in 
    ''' the frmReminder form
    ''' </summary>
    ''' <remarks>Close to a circular logic definition - just include ItemString field!</remarks>
    Public Overrides Function ToString() As String
        ' A Windows Forms list box with no DisplayMember shows ToString, so the list shows only
        ' ItemString.
        Return m_ItemString
    End Function

    ''' <summary>
    ''' Override Equals so that two objects are the same if their
    ''' ItemString field is the same (regardless of SnoozeMinutes contents)
    ''' </summary>
    ''' <remarks>This overload gives a True value if the ItemString fields
    ''' have the same value regardless of other field values - useful when
    ''' only key field matters</remarks>
    Public Overrides Function [Equals](ByVal obj As Object) As Boolean
        ' Equality compares only obj.ToString with ItemString and ignores the snooze units; New
        ' ReminderSnooze("Lunch", 5).Equals("Lunch") is True, as is a comparison with another
        ' ReminderSnooze having ItemString "Lunch" and 30 minutes.
        Return obj IsNot Nothing AndAlso obj.ToString = Me.m_ItemString
    End Function

End Class
#End Region

End Namespace
