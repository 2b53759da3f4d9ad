' Exposes a COM-visible object whose public methods can be called from outside .NET. DoDrop
' records the drop position, data and copy flag, then raises Dropped for handlers inside this
' assembly.
Namespace QUAVABEX
''' <summary>
''' These GUIDs fix the COM identity of the class and its interfaces; changing them breaks any
''' client bound to the old identity.
''' </summary>
<ComClass(MyBrowserScripting.ClassId, MyBrowserScripting.InterfaceId, MyBrowserScripting.EventsId)>
Public Class MyBrowserScripting

#Region "COM GUIDs"
    Public Const ClassId As String = "9ec9444e-a8aa-494d-8bf1-86c7e86c96c3"
    Public Const InterfaceId As String = "5978faaa-1080-40a6-9202-ef927efca983"
    Public Const EventsId As String = "16a89fb0-d4bf-4c3b-b839-e571848a273f"
#End Region

    ''' <summary>
    ''' Declared Friend, so only code in this assembly can handle it; COM callers reach the class
    ''' only through its public methods.
    ''' </summary>
    Friend Event Dropped(X As Int32, Y As Int32, sData As String, bIsCopy As Boolean)
    Friend clientX As Int32 = 0
    Friend clientY As Int32 = 0
    Friend DroppedData As String = ""
    Friend IsCopy As Boolean = False

    Public Sub New()

    End Sub

    Public Sub MyMsgBox(s As String)
        Try
            ' Exceptions are swallowed so a failing message box never propagates back to the
            ' calling script.
            MessageBox.Show(s)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The fields are stored before the event is raised, so handlers can read them from the object
    ''' as well as from the arguments.
    ''' </summary>
    Public Sub DoDrop(X As Integer, Y As Integer, sData As String, bIsCopy As Boolean)
        Me.clientX = X
        Me.clientY = Y
        Me.DroppedData = sData
        Me.IsCopy = bIsCopy
        RaiseEvent Dropped(X, Y, sData, bIsCopy)
    End Sub

End Class
End Namespace
