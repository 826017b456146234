Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.EletronicFoot.MySettings
            Get
                Return Global.EletronicFoot.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

Partial Public NotInheritable Class MySettings

    ''' <summary>
    ''' Mono writes an empty value for every setting still at its default; assigning each one to
    ''' itself first makes it saved with its value.
    ''' </summary>
    Protected Overrides Sub OnSettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        For Each setting As System.Configuration.SettingsProperty In Me.Properties
            Me(setting.Name) = Me(setting.Name)
        Next
        MyBase.OnSettingsSaving(sender, e)
    End Sub
End Class
