''' <summary>
''' Collects one text answer from the user in either a single-line or a multi-line box. The caller
''' runs SetupForOKCancel or SetupForMultiOKCancel before showing the form; each sets the message,
''' optional title, default text and visible box, records the layout in mSetup, and presets the
''' choice to Cancel with InputResult holding the default. Button1, the accept button, marks OK and
''' copies the visible box into InputResult according to mSetup; Button2, the cancel button, keeps
''' Cancel. Closing any other way leaves Cancel and the default, so callers check IsOK before using
''' InputResult.
''' </summary>
Public Class frmIxreriaScriptInputBox

    Private Enum SelectedButton_Enum
        OK
        Cancel
    End Enum
    Private mSelectedButton As SelectedButton_Enum

    Private Enum Setup_Enum
        OK
        OKCancel
        MultiOK
        MultiOKCancel
    End Enum
    Private mSetup As Setup_Enum

    Public Property InputResult As String

    Public Function IsOK() As Boolean
        IsOK = mSelectedButton = SelectedButton_Enum.OK
    End Function

    Public Function IsCancel() As Boolean
        IsCancel = mSelectedButton = SelectedButton_Enum.Cancel
    End Function

    Public Sub SetupForOKCancel(ByVal sMsg As String, ByVal sTitle As String, ByVal sDefault As String)
        Try
            Me.Icon = My.Resources.ico101

            InputResult = sDefault
            Label1.Text = sMsg & Environment.NewLine
            If Not String.IsNullOrWhiteSpace(sTitle) Then Me.Text = sTitle

            txtMulti.Visible = False
            txtSingle.Visible = True
            txtSingle.Text = sDefault
            mSelectedButton = SelectedButton_Enum.Cancel
            mSetup = Setup_Enum.OKCancel

            Button1.Text = "OK"
            Button1.Visible = True
            Button2.Text = "Cancel"
            Button2.Visible = True
            Me.AcceptButton = Button1
            Me.CancelButton = Button2
        Catch
            Throw
        End Try
    End Sub

    Public Sub SetupForMultiOKCancel(ByVal sMsg As String, ByVal sTitle As String, ByVal sDefault As String)
        Try
            Me.Icon = My.Resources.ico101

            InputResult = sDefault
            Label1.Text = sMsg & Environment.NewLine
            If Not String.IsNullOrWhiteSpace(sTitle) Then Me.Text = sTitle

            txtMulti.Visible = True
            txtSingle.Visible = False
            txtMulti.Text = sDefault
            mSelectedButton = SelectedButton_Enum.Cancel
            mSetup = Setup_Enum.MultiOKCancel

            Button1.Text = "OK"
            Button1.Visible = True
            Button2.Text = "Cancel"
            Button2.Visible = True
            Me.AcceptButton = Button1
            Me.CancelButton = Button2
        Catch
            Throw
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        mSelectedButton = SelectedButton_Enum.OK
        Select Case mSetup
            Case Setup_Enum.OK, Setup_Enum.OKCancel
                InputResult = txtSingle.Text
            Case Setup_Enum.MultiOK, Setup_Enum.MultiOKCancel
                InputResult = txtMulti.Text
        End Select
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        mSelectedButton = SelectedButton_Enum.Cancel
        Me.Close()
    End Sub

End Class
