Option Strict On
Option Explicit On

<Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
Friend Module SettingsModule

    <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
    Friend ReadOnly Property Settings() As Global.TextCrawler.My.MySettings
        Get
            Return Global.TextCrawler.My.MySettings.Instance()
        End Get
    End Property
End Module
