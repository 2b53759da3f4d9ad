' Shows a dialog of copy-to-clipboard options and saves the chosen options back to the user
' settings. The caller first runs one of the two setup functions, which load an AccSettingsPaste
' from the given user settings into the combo boxes and check boxes. It then shows the form and
' reads bOK, AllContacts and ErrorDescription once the form hides. OK writes every control back
' into the same settings object and saves it, while Cancel only hides the form. Each setup
' function returns 0 on success and -101 if an exception was caught.
Option Strict Off
Option Explicit On

Namespace QUAVABEX
Public Class frmCopyToClipboard
  ''' <summary>
  ''' Holds the full exception text from a failed setup and is cleared at the start of each setup
  ''' call.
  ''' </summary>
  Public Property ErrorDescription As String
  ''' <summary>
  ''' Setup sets this to False, and only a completed OK click sets it to True, so the caller can
  ''' tell OK from Cancel.
  ''' </summary>
  Public Property bOK As Boolean
  Public Property AllContacts As Boolean

  ''' <summary>
  ''' Hides the form without touching mSettings or the user settings, so bOK keeps the False value
  ''' set during setup.
  ''' </summary>
  Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
    On Error Resume Next
    Me.Hide()
  End Sub


  ''' <summary>
  ''' Returns 0 when no exception occurs, because the function value is never assigned on success.
  ''' iCount is the number of contacts available, and choosing all contacts is possible only when
  ''' there is more than one.
  ''' </summary>
  Public Function SetupFormForList(ByVal uUserSettings As AccPBUserSettingsNet, ByVal iCount As Integer) As Integer
    Try
      _ErrorDescription = ""
      _bOK = False
      _AllContacts = False
      Call mySetupFormSettings(uUserSettings)
      ' The single-contact choice starts selected, so AllContacts ends up True only if the user
      ' switches to the other option.
      radSingleContact.Checked = True
      If iCount > 1 Then
        radAllContacts.Enabled = True
        ' For example, an iCount of 5 appends " (5 contacts)" to the option's existing caption.
        radAllContacts.Text &= " (" & iCount.ToString & " contacts)"
      Else
        radAllContacts.Enabled = False
      End If
    Catch ex As Exception
      SetupFormForList = -101
      _ErrorDescription = ex.ToString
    End Try
  End Function

  ''' <summary>
  ''' Loads the same settings but removes the contact tab, so the user sees no choice between one
  ''' contact and all contacts.
  ''' </summary>
  Public Function SetupFormSettingsOnly(ByVal uUserSettings As AccPBUserSettingsNet) As Integer
    Try
      _ErrorDescription = ""
      _bOK = False
      _AllContacts = False
      Call mySetupFormSettings(uUserSettings)
      Me.TabControl1.TabPages.Remove(Me.pageContact)
    Catch ex As Exception
      SetupFormSettingsOnly = -101
      _ErrorDescription = ex.ToString
    End Try
  End Function

  ''' <summary>
  ''' These fields are shared between setup and the OK handler, so one of the setup functions must
  ''' run before OK is clicked.
  ''' </summary>
  Private mUserSettings As AccPBUserSettingsNet
  Private mSettings As AccSettingsPaste

  ''' <summary>
  ''' Each of the four count combos lists its items in a fixed order: indexes 0 to 3 mean Count_0,
  ''' Count_1, Count_2 and Count_All. This method and cmdOK_Click both depend on that order, so
  ''' reordering the items changes what gets loaded and saved.
  ''' </summary>
  Private Sub mySetupFormSettings(ByVal uUserSettings As AccPBUserSettingsNet)
    mUserSettings = uUserSettings
    mSettings = New AccSettingsPaste
    mSettings.GetFromUserSettings(mUserSettings)
    Me.Icon = My.Resources.ico101

    With Me.cboAddress
      .Items.Add("No Addresses")
      .Items.Add("First Address")
      .Items.Add("First 2 Addresses")
      .Items.Add("All Addresses")
      .SelectedIndex = 0
    End With

    With Me.cboPhone
      .Items.Add("No Phone Numbers")
      .Items.Add("First Phone Number")
      .Items.Add("First 2 Phone Numbers")
      .Items.Add("All Phone Numbers")
      .SelectedIndex = 0
    End With

    With Me.cboEmail
      .Items.Add("No Emails")
      .Items.Add("First Email")
      .Items.Add("First 2 Emails")
      .Items.Add("All Emails")
      .SelectedIndex = 0
    End With

    With Me.cboWeb
      .Items.Add("No Websites")
      .Items.Add("First Website")
      .Items.Add("First 2 Websites")
      .Items.Add("All Websites")
      .SelectedIndex = 0
    End With


    Dim X As Integer
    Dim sFormat As String

    With Me.cboNameFormat
      sFormat = "<Full Name>"
      .Items.Add(sFormat)
      sFormat = "<Full Name (Nick)>"
      .Items.Add(sFormat)

      sFormat = "<Title First Middle Last>"
      .Items.Add(sFormat)
      sFormat = "<Title First Middle Last (Nick)>"
      .Items.Add(sFormat)

      sFormat = "<First Middle Last Post>"
      .Items.Add(sFormat)
      sFormat = "<First Middle Last Post (Nick)>"
      .Items.Add(sFormat)

      sFormat = "<Title First Last>"
      .Items.Add(sFormat)
      sFormat = "<Title First Last (Nick)>"
      .Items.Add(sFormat)

      sFormat = "<First Last>"
      .Items.Add(sFormat)
      sFormat = "<First Last (Nick)>"
      .Items.Add(sFormat)

      sFormat = "<First Middle Last>"
      .Items.Add(sFormat)
      sFormat = "<First Middle Last (Nick)>"
      .Items.Add(sFormat)

      sFormat = "<Title Last>"
      .Items.Add(sFormat)

      sFormat = "<Last, First>"
      .Items.Add(sFormat)
      sFormat = "<Last, First (Nick)>"
      .Items.Add(sFormat)

      sFormat = "<Last, Title First Middle Post>"
      .Items.Add(sFormat)
      sFormat = "<Last, Title First Middle Post (Nick)>"
      .Items.Add(sFormat)

      sFormat = "<Last, First Middle>"
      .Items.Add(sFormat)
      sFormat = "<Last, First Middle (Nick)>"
      .Items.Add(sFormat)

      ' Can only pick one of these weirdos
      sFormat = "<Nick>"
      .Items.Add(sFormat)

      sFormat = "<First>"
      .Items.Add(sFormat)

      sFormat = "<Last>"
      .Items.Add(sFormat)

      ' Index 0 is the default when no stored format matches. The loop starts at 1 and compares
      ' case-insensitively, so a stored "<last, first>" selects "<Last, First>".
      .SelectedIndex = 0
      Dim sUser As String = mSettings.NameFormat.ToUpper
      For X = 1 To .Items.Count - 1
        If sUser = cboNameFormat.Items(X).ToString.ToUpper Then
          .SelectedIndex = X
          Exit For
        End If
      Next
    End With

    With mSettings
      Me.chkDate.Checked = .UseDate
      Me.chkAddressType.Checked = .UseAddressType


      ' A stored Count_0, or any value not tested here, leaves the combo at index 0 as set above.
      If .AddressCount = AccSettingsPaste.accPBPasteCount_Enum.Count_1 Then
        Me.cboAddress.SelectedIndex = 1
      ElseIf .AddressCount = AccSettingsPaste.accPBPasteCount_Enum.Count_2 Then
        Me.cboAddress.SelectedIndex = 2
      ElseIf .AddressCount = AccSettingsPaste.accPBPasteCount_Enum.Count_All Then
        Me.cboAddress.SelectedIndex = 3
      End If

      If .PhoneCount = AccSettingsPaste.accPBPasteCount_Enum.Count_1 Then
        Me.cboPhone.SelectedIndex = 1
      ElseIf .PhoneCount = AccSettingsPaste.accPBPasteCount_Enum.Count_2 Then
        Me.cboPhone.SelectedIndex = 2
      ElseIf .PhoneCount = AccSettingsPaste.accPBPasteCount_Enum.Count_All Then
        Me.cboPhone.SelectedIndex = 3
      End If

      If .EmailCount = AccSettingsPaste.accPBPasteCount_Enum.Count_1 Then
        Me.cboEmail.SelectedIndex = 1
      ElseIf .EmailCount = AccSettingsPaste.accPBPasteCount_Enum.Count_2 Then
        Me.cboEmail.SelectedIndex = 2
      ElseIf .EmailCount = AccSettingsPaste.accPBPasteCount_Enum.Count_All Then
        Me.cboEmail.SelectedIndex = 3
      End If

      If .WebCount = AccSettingsPaste.accPBPasteCount_Enum.Count_1 Then
        Me.cboWeb.SelectedIndex = 1
      ElseIf .WebCount = AccSettingsPaste.accPBPasteCount_Enum.Count_2 Then
        Me.cboWeb.SelectedIndex = 2
      ElseIf .WebCount = AccSettingsPaste.accPBPasteCount_Enum.Count_All Then
        Me.cboWeb.SelectedIndex = 3
      End If

      ' The check boxes map one-to-one onto the settings flags, and cmdOK_Click writes them back
      ' with the same pairing.
      Me.chkCustom.Checked = .UsePanels
      Me.chkCats.Checked = .UseCategories
      Me.chkPublicNotes.Checked = .UsePublicNotes
      Me.chkPrivateNotes.Checked = .UsePrivateNotes
    End With

  End Sub

  ''' <summary>
  ''' On Error Resume Next lets any failing step be skipped while the rest still runs, so bOK still
  ''' becomes True and the form still hides.
  ''' </summary>
  Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
    On Error Resume Next
    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
    With mSettings
      ' The displayed format text is stored as it appears, which is the same string that setup
      ' matches against on the next load.
      .NameFormat = Me.cboNameFormat.Text
      .UseDate = Me.chkDate.Checked
      .UseAddressType = Me.chkAddressType.Checked

      If Me.cboAddress.SelectedIndex = 1 Then
        .AddressCount = AccSettingsPaste.accPBPasteCount_Enum.Count_1
      ElseIf Me.cboAddress.SelectedIndex = 2 Then
        .AddressCount = AccSettingsPaste.accPBPasteCount_Enum.Count_2
      ElseIf Me.cboAddress.SelectedIndex = 3 Then
        .AddressCount = AccSettingsPaste.accPBPasteCount_Enum.Count_All
      Else
        ' The Else branch covers index 0 and also -1, meaning no selection, so both save as
        ' Count_0.
        .AddressCount = AccSettingsPaste.accPBPasteCount_Enum.Count_0
      End If

      If Me.cboPhone.SelectedIndex = 1 Then
        .PhoneCount = AccSettingsPaste.accPBPasteCount_Enum.Count_1
      ElseIf Me.cboPhone.SelectedIndex = 2 Then
        .PhoneCount = AccSettingsPaste.accPBPasteCount_Enum.Count_2
      ElseIf Me.cboPhone.SelectedIndex = 3 Then
        .PhoneCount = AccSettingsPaste.accPBPasteCount_Enum.Count_All
      Else
        .PhoneCount = AccSettingsPaste.accPBPasteCount_Enum.Count_0
      End If

      If Me.cboEmail.SelectedIndex = 1 Then
        .EmailCount = AccSettingsPaste.accPBPasteCount_Enum.Count_1
      ElseIf Me.cboEmail.SelectedIndex = 2 Then
        .EmailCount = AccSettingsPaste.accPBPasteCount_Enum.Count_2
      ElseIf Me.cboEmail.SelectedIndex = 3 Then
        .EmailCount = AccSettingsPaste.accPBPasteCount_Enum.Count_All
      Else
        .EmailCount = AccSettingsPaste.accPBPasteCount_Enum.Count_0
      End If

      If Me.cboWeb.SelectedIndex = 1 Then
        .WebCount = AccSettingsPaste.accPBPasteCount_Enum.Count_1
      ElseIf Me.cboWeb.SelectedIndex = 2 Then
        .WebCount = AccSettingsPaste.accPBPasteCount_Enum.Count_2
      ElseIf Me.cboWeb.SelectedIndex = 3 Then
        .WebCount = AccSettingsPaste.accPBPasteCount_Enum.Count_All
      Else
        .WebCount = AccSettingsPaste.accPBPasteCount_Enum.Count_0
      End If
      .UsePanels = Me.chkCustom.Checked
      .UseCategories = Me.chkCats.Checked
      .UsePublicNotes = Me.chkPublicNotes.Checked
      .UsePrivateNotes = Me.chkPrivateNotes.Checked

      ' Settings are saved only here, before the form hides, so closing through Cancel never saves
      ' changes to the user settings.
      .SaveToUserSettings(mUserSettings)
    End With

    ' Reads the option button directly, so the result depends on the contact tab's controls even
    ' when that tab was removed in settings-only mode.
    _AllContacts = Me.radAllContacts.Checked
    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    ' This is set last, after the save and the AllContacts capture, so a caller that sees True can
    ' rely on both being done.
    _bOK = True
    Me.Hide()
  End Sub


End Class
End Namespace
