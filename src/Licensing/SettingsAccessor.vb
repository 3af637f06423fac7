' Exposes the default FenlaBex.Settings instance through a module property, so project code can
' reach the application settings without naming the Settings class.
Namespace Licensing
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module SettingsAccessor
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.FenlaBex.Settings
            Get
                Return Global.FenlaBex.Settings.Default
            End Get
        End Property
    End Module
End Namespace
