<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCommandList
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommandList))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ListBox1, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(331, 376)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 3)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(266, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Click on a command to insert it in your code"
        '
        'ListBox1
        '
        Me.ListBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 17
        Me.ListBox1.Items.AddRange(New Object() {"ERRGO", "ERRSTOP", "LABEL labelname", "GOTO labelname", "CALL labelname", "RETURN", "ASSIGN VarOut, Var1", "CONCAT VarOut, Var1, Var2", "ADD VarOut, Var1, Var2", "SUBTRACT VarOut, Var1, Var2", "MULTIPLY VarOut, Var1, Var2", "DIVIDE VarOut, Var1, Var2", "INTDIVIDE VarOut, Var1, Var2", "SENDKEYS Keys , Wait", "SENDKEYS_LITERAL Keys , Wait", "SENDKEYS_REPEAT Keys , Wait, RepeatInt", "GOTO_IF_EQUAL labelname, var1, var2", "GOTO_IF_NOT_EQUAL labelname, var1, var2", "GOTO_IF_GT labelname, var1, var2", "GOTO_IF_GTE labelname, var1, var2", "GOTO_IF_LT labelname, var1, var2", "GOTO_IF_LTE labelname, var1, var2", "MESSAGE_TITLE title", "MESSAGE_ACTIVATELASTAPP var", "MESSAGE_OK message", "MESSAGE_YESNO message", "MESSAGE_YESNOCANCEL message", "MESSAGE_OKCANCEL message", "INPUT_TITLE title", "INPUT_ACTIVATELASTAPP var", "INPUT_OKCANCEL message, var1", "INPUT_MULTI_OKCANCEL message, var1", "GOTO_ON_CLEAR", "GOTO_ON_OK labelname", "GOTO_ON_YES labelname", "GOTO_ON_NO labelname", "GOTO_ON_CANCEL labelname", "LEFT StringVarOut, StringVarIn, Length", "RIGHT StringVarOut, StringIn, Length", "SUBSTRING StringVarOut, StringIn, Position , Length", "LENGTH ValOut, StringIn", "CONTAINS ValOut, StringIn, CheckString", "CONTAINSI ValOut, StringIn, CheckString", "STARTSWITH ValOut, StringIn, CheckString", "STARTSWITHI ValOut, StringIn, CheckString", "ENDSWITH ValOut, StringIn, CheckString", "ENDSWITHI ValOut, StringIn, CheckString", "TOUPPER StringVarOut, StringIn", "TOLOWER StringVarOut, StringIn", "TOPROPER StringVarOut, StringIn", "CHR StringVarOut, AnsiIn , Repeat", "ANSI AnsiOut, StringIn", "TRIM StringVarOut, StringIn", "LTRIM StringVarOut, StringIn", "RTRIM StringVarOut, StringIn", "FINDLIST ReturnInt, FindString, ListString, SepString, CompareInt [, SendKeysInitString, SendKeysRepeatString, SendKeysWaitInt]", "CLIPBOARD_GET StringVarOut", "CLIPBOARD_SET StringIn", "SETTING_GET VarOut, SettingName [, ScriptName]", "SETTING_SET VarIn, SettingName [, ScriptName]", "APP_IS_RUNNING ReturnInt, appfile", "APP_ACTIVATE appfile", "APP_LAUNCH ReturnInt, appfile  [, commandline]", "APP_LASTACTIVATE", "SOUND_ASTERISK", "SOUND_BEEP", "SOUND_EXCLAMATION", "SOUND_HAND", "SOUND_QUESTION", "FILEEXISTS ReturnVal, FileName", "PATHEXISTS ReturnVal, PathName", "DELAY Time", "PB_ISRUNNING ReturnInt", "PB_ISNORMAL ReturnInt", "PB_ACTIVATE", "PB_LAUNCH ReturnInt", "PB_VERSION StringVarOut", "PB_REVISION StringVarOut", "PB_SCREEN_MINIMIZE", "PB_SCREEN_MAXIMIZE", "PB_SCREEN_REGULAR", "PB_SR_COUNT ReturnInt", "PB_SR_INDEX ReturnInt", "PB_SR_MOVETOP", "PB_SR_MOVENEXT", "PB_SR_MOVEPREV", "PB_CONTACT_LOADACTIVE", "PB_CONTACT_GETEID StringVarOut", "PB_CONTACT_GETNAME_BYPART [TitleOut], [FirstOut] , [MiddleOut] , [LastOut] , [PostOut] , [NickOut] , [CompanyOut]", "PB_CONTACT_GETNAME_BYPART ,First,,Last", "PB_CONTACT_GETNAME_FORMAT StringVarOut , FormatType", "PB_CONTACT_GETMAILING StringVarOut", "PB_CONTACT_GETCOUNTS [AddressCount], [PhoneCount], [EmailCount], [WebCount]", resources.GetString("ListBox1.Items"), "PB_CONTACT_GETADDRESS_FORMAT index, StringVarOut , FormatType", "PB_CONTACT_GETADDRESSINDEX_BYTYPE ReturnInt, ListString, SepString, CompareInt, InstanceInt", "PB_CONTACT_GETPHONE_BYPART index, [TypeOut] , [CountryOut] , [AreaOut] , [PhoneOut] , [ExtOut]", "PB_CONTACT_GETPHONE_FORMAT index, StringVarOut , FormatType", "PB_CONTACT_GETPHONEINDEX_BYTYPE ReturnInt, ListString, SepString, CompareInt, InstanceInt", "PB_CONTACT_GETEMAIL_BYPART index, [TypeOut] , [AddressOut]", "PB_CONTACT_GETWEB_BYPART index, [TypeOut] , [AddressOut]", "PB_BUTTONPAD_RESET", "PB_BUTTONPAD_TITLE title", "PB_BUTTONPAD_TEXT index, buttontext", "PB_BUTTONPAD_CANCEL index", "PB_BUTTONPAD_DEFAULT index", "PB_BUTTONPAD_TIMEOUT seconds", "PB_BUTTONPAD_START clicked", "API_PB_COMMAND StringVarOut, CommandString", "API_GOTO_ON_CLEAR", "API_GOTO_ON_OK labelname", "API_GOTO_ON_ERROR labelname", "API_GOTO_ON_CANCEL labelname"})
        Me.ListBox1.Location = New System.Drawing.Point(0, 23)
        Me.ListBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(331, 353)
        Me.ListBox1.TabIndex = 1
        '
        'frmCommandList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(331, 376)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCommandList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Command List"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Label1 As Label
    Friend WithEvents ListBox1 As ListBox
End Class
