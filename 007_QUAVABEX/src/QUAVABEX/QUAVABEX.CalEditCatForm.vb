Option Strict Off
Option Explicit On

Imports QUAVABEX.FormModels

Namespace QUAVABEX
Public Class CalEditCatForm
	Inherits System.Windows.Forms.Form
	
	
	Public ErrorDescription As String
	
	Private mModel As CalEditCat
	
	Private mbIsColored As Boolean
	Private mlColorBack As Integer   'Current background color
	Private mlColorFore As Integer   'Current text color
	
    '-------------------------------------------------------------------------------------------
    Public Function SetupForm(Model As CalEditCat) As Integer

        Try
            ErrorDescription = ""

            'Check the input argument
            If Model Is Nothing Then
                ErrorDescription = "Task Model is not set"
                ' ErrorDescription is set only for this code; -43 leaves it empty.
                Return -102
            End If

            'Set the icon
            Me.Icon = My.Resources.ico101

            'Set up this form
            mModel = Model
            ' Cleared here so the caller sees False unless Save actually changes the data.
            mModel.Result_Save = False

            'Show the initial data
            With mModel
                txtName.Text = .Name
                chkInactive.Checked = .IsInactive

                mbIsColored = .IsColored
                mlColorBack = .ColorBack
                mlColorFore = .ColorFore

                'We don't want to initialize a new category so that the background color and foreground color are the same.
                'If not the user-colored flag is ON and both colors are the same, turn them both to their defaults 
                If mbIsColored = False AndAlso mlColorBack = mlColorFore Then
                    mlColorBack = &HFFFFFF   'white
                    mlColorFore = &H0S

                End If
            End With

            'Show the current color
            myShowColorSample()

        Catch ex As Exception
            Return -43

        End Try

        Return 0   'success

    End Function
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		
		' Lets the form hide even if SetupForm never set mModel.
		On Error Resume Next
		mModel.Result_Save = False
		Me.Hide()
		
	End Sub
	
	'User clicked on the select BACKGROUND color button
	Private Sub cmdColorBack_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdColorBack.Click

        Dim sError As String = ""

        Try
            Using cDlg As New ColorDialog
                With cDlg
                    .AllowFullOpen = True
                    .AnyColor = True
                    .Color = System.Drawing.ColorTranslator.FromWin32(mlColorBack)

                    If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        mlColorBack = System.Drawing.ColorTranslator.ToWin32(.Color)
                        mbIsColored = True

                        'Show the colors selected
                        myShowColorSample()

                    End If
                End With
            End Using

        Catch ex As Exception
            sError = "Unable to display Color Selection dialog: " & ex.ToString

        End Try

        If sError.Length > 0 Then oaMsgBox(Me, sError)
        txtName.Focus()

    End Sub
	
	'User clicked on the select FOREGROUND color button
	Private Sub cmdColorFore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdColorFore.Click

        Dim sError As String = ""

        Try
            Using cDlg As New ColorDialog
                With cDlg
                    .AllowFullOpen = True
                    .AnyColor = True
                    .Color = System.Drawing.ColorTranslator.FromWin32(mlColorFore)

                    If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        mlColorFore = System.Drawing.ColorTranslator.ToWin32(.Color)
                        mbIsColored = True

                        'Show the colors selected
                        myShowColorSample()

                    End If
                End With
            End Using

        Catch ex As Exception
            sError = "Unable to display Color Selection dialog: " & ex.ToString

        End Try

        If sError.Length > 0 Then oaMsgBox(Me, sError)
        txtName.Focus()

    End Sub
	
	Private Sub myShowColorSample()
		
		Try 
			If mbIsColored Then 
				' The dialogs store colours with ToWin32, in 0x00BBGGRR order; FromOle reads plain
				' RGB values in the same order, so &HFFFFFF is white and 0 is black.
				picColor.BackColor = System.Drawing.ColorTranslator.FromOle(mlColorBack)
				lblColor.ForeColor = System.Drawing.ColorTranslator.FromOle(mlColorFore)
				
				'show the controls
				picColor.Left = lblNoColor.Left + 8 + 8
				picColor.Top = lblNoColor.Top - 3
				' The 2 px added to the label's far edge matches its 2 px offset from the
				' top-left, giving an even margin.
				picColor.Width = lblColor.Width + lblColor.Left + 2
				picColor.Height = lblColor.Height + lblColor.Top + 2
				' Frames the sample with 16 px on each side and 8 px above and below. With
				' lblColor at (2,2) sized 88x17, picColor is 92x21 and lblColor2 is 124x37.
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
			'do nothing
			
		End Try 
		
	End Sub
	
	Private Sub cmdNoColor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNoColor.Click
		On Error Resume Next
		
		mbIsColored = False
		myShowColorSample()
        txtName.Focus()
		
	End Sub
	
	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click

        Dim sError As String = ""

        Try
            mModel.Result_Save = False

            'Get and validate the input fields
            Dim sName As String = txtName.Text.Trim
            Dim bInactive As Boolean = chkInactive.Checked

            'New category names must be more than ""
            If sName.Length = 0 Then
                sError = "You must enter a category name."
            ElseIf mbIsColored = True AndAlso mlColorBack = mlColorFore Then
                sError = "The text color and background colors must be different."

            End If

            If sError.Length = 0 Then
                'OK so far
                'Save the data into the MODEL object
                Dim bChanged As Boolean = False

                With mModel
                    If .Name <> sName Then bChanged = True
                    If .IsInactive <> bInactive Then bChanged = True
                    ' Colours count as a change only while colouring is on, so switching it off
                    ' leaves the model's stored colours unchanged.
                    If mbIsColored <> .IsColored Then bChanged = True

                    If mbIsColored Then
                        'We only need to consider colors IF the ISCOLORED flag is on

                        If .ColorBack <> mlColorBack Then bChanged = True
                        If .ColorFore <> mlColorFore Then bChanged = True

                    End If

                    'Change the MODEL, if necessary
                    If bChanged = True Then
                        .Name = sName
                        .IsInactive = bInactive
                        .IsColored = mbIsColored

                        If mbIsColored Then
                            .ColorBack = mlColorBack
                            .ColorFore = mlColorFore
                        End If

                        ' Result_Save stays False when nothing differs, even though the form still
                        ' hides as on a save.
                        .Result_Save = True

                    End If
                End With

            End If

        Catch ex As Exception
            sError = ex.ToString

        End Try

        If sError.Length = 0 Then
            Me.Hide()
        Else
            oaMsgBox(Me, sError)
            txtName.Focus()

        End If

    End Sub
End Class
End Namespace
