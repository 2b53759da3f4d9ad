''' <summary>
''' Implements a small message box whose caller first calls one of four Setup methods to fill in the
''' message, an optional title, the visible buttons and a default result, then shows the form. Each
''' button's click handler reads the stored layout to decide which result that button means, records
''' it and closes the form. The caller then asks IsOK, IsCancel, IsYes or IsNo. If the form closes
''' without a button click, the default result chosen by the Setup method stands. Enter presses
''' Button1 and Escape presses the layout's cancel button.
''' </summary>
Public Class frmIxreriaScriptMsgBox
    ''' <summary>
    ''' Selects which meaning the click handlers give each button; it is OK, the enum's zero value,
    ''' until a Setup method runs.
    ''' </summary>
    Private mSetup As Setup_Enum
    ''' <summary>
    ''' Result read by the Is functions; it starts as OK, so a form shown with no Setup call reports
    ''' OK.
    ''' </summary>
    Private mSelectedButton As SelectedButton_Enum
    Private Enum Setup_Enum
        OK
        OKCancel
        YesNo
        YesNoCancel
    End Enum
    Private Enum SelectedButton_Enum
        OK
        Cancel
        Yes
        No
    End Enum

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Each Is function compares the stored result only, so exactly one of the four returns True at
    ''' any time.
    ''' </summary>
    Public Function IsOK() As Boolean
        Return mSelectedButton = SelectedButton_Enum.OK
    End Function
    Public Function IsCancel() As Boolean
        Return mSelectedButton = SelectedButton_Enum.Cancel
    End Function
    Public Function IsYes() As Boolean
        Return mSelectedButton = SelectedButton_Enum.Yes
    End Function
    Public Function IsNo() As Boolean
        Return mSelectedButton = SelectedButton_Enum.No
    End Function

    Public Sub SetupForOK(ByVal sMsg As String, ByVal sTitle As String)
        Try
            Me.Icon = My.Resources.ico101
            ' A newline is appended to the message; a Nothing message becomes just that newline
            ' under VB string concatenation.
            Label1.Text = sMsg & Environment.NewLine
            ' A blank or whitespace title keeps the form's existing caption.
            If Not String.IsNullOrWhiteSpace(sTitle) Then Me.Text = sTitle
            ' Default result if the form is closed without a click.
            mSelectedButton = SelectedButton_Enum.OK
            mSetup = Setup_Enum.OK
            Button1.Text = "OK"
            Button1.Visible = True
            Button2.Visible = False
            Button3.Visible = False
            Me.AcceptButton = Button1
            ' Both Enter and Escape map to the single OK button, so either key gives OK.
            Me.CancelButton = Button1
        Catch
            Throw
        End Try
    End Sub

    Public Sub SetupForOKCancel(ByVal sMsg As String, ByVal sTitle As String)
        Try
            Me.Icon = My.Resources.ico101
            Label1.Text = sMsg & Environment.NewLine
            If Not String.IsNullOrWhiteSpace(sTitle) Then Me.Text = sTitle
            ' Defaults to Cancel, so closing the window without a click reads as Cancel.
            mSelectedButton = SelectedButton_Enum.Cancel
            mSetup = Setup_Enum.OKCancel
            Button1.Text = "OK"
            Button1.Visible = True
            Button2.Text = "Cancel"
            Button2.Visible = True
            Button3.Visible = False
            Me.AcceptButton = Button1
            Me.CancelButton = Button2
        Catch
            Throw
        End Try
    End Sub

    Public Sub SetupForYesNo(ByVal sMsg As String, ByVal sTitle As String)
        Try
            Me.Icon = My.Resources.ico101
            Label1.Text = sMsg & Environment.NewLine
            If Not String.IsNullOrWhiteSpace(sTitle) Then Me.Text = sTitle
            ' No Cancel exists here, so an unclicked close reads as No.
            mSelectedButton = SelectedButton_Enum.No
            mSetup = Setup_Enum.YesNo
            Button1.Text = "Yes"
            Button1.Visible = True
            Button2.Text = "No"
            Button2.Visible = True
            Button3.Visible = False
            Me.AcceptButton = Button1
            Me.CancelButton = Button2
        Catch
            Throw
        End Try
    End Sub

    Public Sub SetupForYesNoCancel(ByVal sMsg As String, ByVal sTitle As String)
        Try
            Me.Icon = My.Resources.ico101
            Label1.Text = sMsg & Environment.NewLine
            If Not String.IsNullOrWhiteSpace(sTitle) Then Me.Text = sTitle
            ' Cancel is the default, matching Button3, which Escape presses.
            mSelectedButton = SelectedButton_Enum.Cancel
            mSetup = Setup_Enum.YesNoCancel
            Button1.Text = "Yes"
            Button1.Visible = True
            Button2.Text = "No"
            Button2.Visible = True
            Button3.Text = "Cancel"
            Button3.Visible = True
            Me.AcceptButton = Button1
            Me.CancelButton = Button3
        Catch
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Button1 is the affirmative button in every layout: OK for the OK layouts, Yes for the Yes
    ''' layouts.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Select Case mSetup
            Case Setup_Enum.OK
                mSelectedButton = SelectedButton_Enum.OK
                Me.Close()
            Case Setup_Enum.OKCancel
                mSelectedButton = SelectedButton_Enum.OK
                Me.Close()
            Case Setup_Enum.YesNo
                mSelectedButton = SelectedButton_Enum.Yes
                Me.Close()
            Case Setup_Enum.YesNoCancel
                mSelectedButton = SelectedButton_Enum.Yes
                Me.Close()
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Button2 is hidden in the OK layout, so that layout has no case here; in the others it means
    ''' Cancel or No.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Select Case mSetup
            Case Setup_Enum.OKCancel
                mSelectedButton = SelectedButton_Enum.Cancel
                Me.Close()
            Case Setup_Enum.YesNo
                mSelectedButton = SelectedButton_Enum.No
                Me.Close()
            Case Setup_Enum.YesNoCancel
                mSelectedButton = SelectedButton_Enum.No
                Me.Close()
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Button3 is visible only in the YesNoCancel layout, where it means Cancel.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Select Case mSetup
            Case Setup_Enum.YesNoCancel
                mSelectedButton = SelectedButton_Enum.Cancel
                Me.Close()
            Case Else
        End Select
    End Sub

End Class
