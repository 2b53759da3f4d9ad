Namespace QUAVABEX
''' <summary>
''' Picks the columns of the search result to print. The header and the saved choice are lists
''' joined by one delimiter; SelectedItems gives the choice back in the same form.
''' </summary>
Public Class frmSearchCalPrintOptions

    Public bOK As Boolean

    Private msDelim As String = vbTab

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

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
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
