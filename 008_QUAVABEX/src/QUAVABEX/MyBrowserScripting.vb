Option Strict On
Option Explicit On

Imports System.Runtime.InteropServices

Imports DorvaZa
Imports System.Net.Http
Imports OaApiClient

Namespace QUAVABEX
''' <summary>
''' ComClass exposes the public members to COM under these fixed IDs. Changing any ID gives the
''' class a new COM identity.
''' </summary>
<ComClass(MyBrowserScripting.ClassId, MyBrowserScripting.InterfaceId, MyBrowserScripting.EventsId)>
Public Class MyBrowserScripting
    Public Const ClassId As String = "9ec9444e-a8aa-494d-8bf1-86c7e86c96c3"
    Public Const InterfaceId As String = "5978faaa-1080-40a6-9202-ef927efca983"
    Public Const EventsId As String = "16a89fb0-d4bf-4c3b-b839-e571848a273f"

    ''' <summary>
    ''' This is Friend, so only .NET code in this assembly can handle it. Page script calls DoDrop
    ''' instead.
    ''' </summary>
    Friend Event Dropped(ByVal X As Integer, ByVal Y As Integer, ByVal sData As String, ByVal bIsCopy As Boolean)

    ' These variables store the values of the last dropped item, and can be exposed as public properties
    Friend clientX As Integer = 0
    Friend clientY As Integer = 0
    Friend DroppedData As String = ""
    Friend IsCopy As Boolean = False

    ''' <summary>
    ''' Any failure is swallowed, so the page gets no sign that the message was not shown.
    ''' </summary>
    Public Sub MyMsgBox(s As String)
        Try
            MessageBox.Show(s)
        Catch ex As Exception
            ' Trap the security exception that we may receive when trying to call this method from a page flagged as only partially trusted.
        End Try
    End Sub

    ' The class exposes a method so Javascript code can call a .Net Function directly (without raising a .Net Event)
    Public Sub DoDrop(X As Integer, Y As Integer, sData As String, bIsCopy As Boolean)
        ' Store the parameters that were passed in
        clientX = X
        clientY = Y
        DroppedData = sData
        IsCopy = bIsCopy
        ' Raise the event now.
        RaiseEvent Dropped(X, Y, sData, bIsCopy)
    End Sub
End Class

End Namespace
