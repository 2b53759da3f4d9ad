Namespace QUAVABEX
''' <summary>
''' Picks the columns of the search result to print. The header and the saved choice are lists
''' joined by one delimiter; SelectedItems gives the choice back in the same form.
''' </summary>
Public Class frmSearchCalPrintOptions
    Inherits System.Windows.Forms.Form

    Public bOK As Boolean

    Private msDelim As String = vbTab
    Private ReadOnly lstItems As New CheckedListBox
    Private ReadOnly cmdOK As New Button
    Private ReadOnly cmdCancel As New Button

    Public Sub New()
        MyBase.New()
        Text = "Print Columns"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(300, 320)
        Font = New Font("Segoe UI", 9.75!)
        lstItems.SetBounds(12, 12, 276, 256)
        lstItems.CheckOnClick = True
        cmdOK.SetBounds(114, 280, 84, 30)
        cmdOK.Text = "Print"
        cmdCancel.SetBounds(204, 280, 84, 30)
        cmdCancel.Text = "Cancel"
        cmdCancel.DialogResult = DialogResult.Cancel
        Controls.AddRange(New Control() {lstItems, cmdOK, cmdCancel})
        AcceptButton = cmdOK
        CancelButton = cmdCancel
        AddHandler cmdOK.Click, AddressOf cmdOK_Click
    End Sub

    ''' <summary>
    ''' Lists the header's columns, ticking those named in sInclude. Returns 0, or -1 for an empty
    ''' header.
    ''' </summary>
    Public Function SetupForm(ByVal sHeader As String, ByVal sDelim As String, ByVal sInclude As String) As Integer
        If String.IsNullOrEmpty(sHeader) Then Return -1
        msDelim = sDelim
        bOK = False
        Dim sIncluded() As String = Split(If(sInclude, ""), sDelim)
        lstItems.Items.Clear()
        For Each sItem As String In Split(sHeader, sDelim)
            lstItems.Items.Add(sItem, Array.IndexOf(sIncluded, sItem) >= 0)
        Next
        Return 0
    End Function

    Public ReadOnly Property ItemCount As Integer
        Get
            Return lstItems.Items.Count
        End Get
    End Property

    Public Function IsItemSelected(ByVal i As Integer) As Boolean
        Return lstItems.GetItemChecked(i)
    End Function

    Public ReadOnly Property SelectedItems As String
        Get
            Return String.Join(msDelim, lstItems.CheckedItems.Cast(Of String)())
        End Get
    End Property

    Private Sub cmdOK_Click(sender As Object, e As EventArgs)
        If lstItems.CheckedItems.Count = 0 Then
            oaMsgBox(Me, "Please select at least one column to print.")
            Exit Sub
        End If
        bOK = True
        DialogResult = DialogResult.OK
        Close()
    End Sub
End Class
End Namespace
