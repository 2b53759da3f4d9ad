' Edits one calendar category's name and optional background and text colors. SetupForm must be
' called first: it copies the model's values into working fields and draws the color sample. The
' color buttons and the no-color button change only those working fields and redraw the sample
' through myShowColorSample. Save validates the fields, writes them back to the model, sets
' Result_Save to True and hides the form. Cancel hides the form with Result_Save False, so the
' caller reads Result_Save once the form is hidden.
Namespace QUAVABEX
Public Class CalNewCatForm

    ''' <summary>
    ''' information about the last error that occurred
    ''' </summary>
    Public ErrorDescription As String

    ' --------------------------------------------------------------------------------
    ' The Current category being edited
    ' --------------------------------------------------------------------------------
    Dim mModel As FormModels.CalNewCat
    ''' <summary>
    ''' Working copies of the model's color settings; the model is changed only by a successful
    ''' Save, so Cancel leaves it untouched.
    ''' </summary>
    Dim mbIsColored As Boolean
    Dim mlColorBack As Integer
    Dim mlColorFore As Integer

    ''' <summary>
    ''' Returns -102 with ErrorDescription set when Model is Nothing, and -43 on any exception;
    ''' otherwise it returns the Integer default of 0.
    ''' </summary>
    Public Function SetupForm(ByVal Model As FormModels.CalNewCat) As Integer
        Try
            ErrorDescription = ""
            If Model Is Nothing Then
                ErrorDescription = "Task Model is not set"
                Return -102
            End If

            Icon = My.Resources.ico101

            mModel = Model
            ' Cleared up front so the caller sees False unless a later Save succeeds.
            mModel.Result_Save = False
            With mModel
                ' ----------------------------------------------------------------------------
                ' Populate the form with the current settings
                ' ----------------------------------------------------------------------------
                txtName.Text = .Name
                mbIsColored = .IsColored
                mlColorBack = .ColorBack
                mlColorFore = .ColorFore
                ' An uncolored category whose two colors are equal, for example both 0, is given
                ' white &HFFFFFF background and black &H0 text, so the dialogs open on a readable
                ' pair and Save's equal-color check is not tripped by leftover values.
                If Not mbIsColored Then
                    If mlColorBack = mlColorFore Then
                        mlColorBack = &HFFFFFF
                        mlColorFore = &H0
                    End If
                End If
            End With

            Me.myShowColorSample()

        Catch
            Return -43
        End Try

    End Function

    Private Sub cmdCancel_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdCancel.Click

        ' --------------------------------------------------------------------------------
        ' Just close
        ' --------------------------------------------------------------------------------
        On Error Resume Next

        ' With On Error Resume Next, Hide still runs even if mModel was never set.
        mModel.Result_Save = False
        Me.Hide()

    End Sub

    Private Sub cmdColorBack_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdColorBack.Click

        Dim sMsg As String = ""

        Try
            Using oDialog As New ColorDialog
                With oDialog
                    .AllowFullOpen = True
                    .AnyColor = True
                    ' The dialog opens on the current working color, and ToWin32 converts the
                    ' choice back to the integer form. Any OK, even with the color unchanged,
                    ' turns coloring on.
                    .Color = ColorTranslator.FromWin32(mlColorBack)
                    If .ShowDialog(Me) = DialogResult.OK Then
                        mlColorBack = ColorTranslator.ToWin32(.Color)

                        mbIsColored = True
                        Me.myShowColorSample()

                    End If
                End With
            End Using

        Catch ex As Exception
            sMsg = "Unable to display Color Selection dialog: " & ex.ToString
        End Try

        ' The message is shown after the Using block has disposed the dialog, and focus returns to
        ' the name box either way.
        If sMsg.Length > 0 Then Call mMainCal2.oaMsgBox(Me, sMsg)

        txtName.Focus()

    End Sub

    Private Sub cmdColorFore_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdColorFore.Click

        Dim sMsg As String = ""

        Try
            Using oDialog As New ColorDialog
                With oDialog
                    .AllowFullOpen = True
                    .AnyColor = True
                    ' Same flow as the background handler, applied to the text color.
                    .Color = ColorTranslator.FromWin32(mlColorFore)
                    If .ShowDialog(Me) = DialogResult.OK Then
                        mlColorFore = ColorTranslator.ToWin32(.Color)

                        mbIsColored = True
                        Me.myShowColorSample()

                    End If

                End With
            End Using

        Catch ex As Exception
            sMsg = "Unable to display Color Selection dialog: " & ex.ToString
        End Try

        If sMsg.Length > 0 Then Call mMainCal2.oaMsgBox(Me, sMsg)

        txtName.Focus()

    End Sub

    ''' <summary>
    ''' picColor is placed 16 pixels right of and 3 above lblNoColor and sized to enclose lblColor
    ''' plus 2; lblColor2 frames it. For example, with lblNoColor at (10,20) and lblColor at Left 4,
    ''' Width 50, picColor gets Left 26, Top 17, Width 56, and lblColor2 gets Left 10, Top 9, Width
    ''' 88.
    ''' </summary>
    Private Sub myShowColorSample()
        Try
            If mbIsColored Then
                picColor.BackColor = ColorTranslator.FromOle(mlColorBack)
                lblColor.ForeColor = ColorTranslator.FromOle(mlColorFore)
                picColor.Left = lblNoColor.Left + 8 + 8
                picColor.Top = lblNoColor.Top - 3
                picColor.Width = lblColor.Width + lblColor.Left + 2
                picColor.Height = lblColor.Height + lblColor.Top + 2

                lblColor2.SetBounds(picColor.Left - 8 - 8, picColor.Top - 8, picColor.Width + 8 + 8 + 8 + 8, picColor.Height + 8 + 8)

                picColor.Visible = True
                lblColor2.Visible = True
                lblNoColor.Visible = False
            Else
                picColor.Visible = False
                lblColor2.Visible = False
                lblNoColor.Visible = True
            End If

        Catch

        End Try


    End Sub

    Private Sub cmdNoColor_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdNoColor.Click

        ' --------------------------------------------------------------------------------
        ' set to no color
        ' --------------------------------------------------------------------------------
        On Error Resume Next

        ' Only the flag is cleared; the working colors are kept, so picking a color again starts
        ' from them.
        mbIsColored = False

        Me.myShowColorSample()

        txtName.Focus()

    End Sub

    Private Sub cmdSave_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdSave.Click

        Dim sMsg As String = ""

        Try
            mModel.Result_Save = False

            Dim sName As String = txtName.Text.Trim
            If sName.Length = 0 Then
                sMsg = "You must enter a category name."

            ElseIf mbIsColored AndAlso (mlColorBack = mlColorFore) Then
                sMsg = "The text color and background colors must be different."

            End If

            If sMsg.Length = 0 Then

                With mModel

                    .Name = sName
                    .IsColored = mbIsColored
                    ' When coloring is off, the model keeps its earlier color values.
                    If mbIsColored Then
                        .ColorBack = mlColorBack
                        .ColorFore = mlColorFore
                    End If

                    .Result_Save = True
                End With

            End If

        Catch ex As Exception
            sMsg = ex.ToString

        End Try

        ' On success the form hides with Result_Save True; on failure it stays open, shows the
        ' message and returns focus to the name box.
        If sMsg.Length = 0 Then
            ' ----------------------------------------------------------------------------
            ' Now close this form and return to the host
            ' ----------------------------------------------------------------------------
            Me.Hide()

        Else
            Call mMainCal2.oaMsgBox(Me, sMsg)

            txtName.Focus()
        End If

    End Sub

End Class
End Namespace
