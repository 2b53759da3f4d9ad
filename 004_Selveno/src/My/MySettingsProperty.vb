Namespace My

    ' The tail of the settings designer file: the My.Settings property over the MySettings class
    ' in My/MySettings.Designer.vb.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>
        Friend ReadOnly Property Settings() As Global.Selveno.My.MySettings
            Get
                Return Global.Selveno.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
