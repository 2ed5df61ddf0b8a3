''' <summary>
''' Mono's settings provider saves a setting that still holds its default as empty, which then stands
''' in place of the default (Version, BuildDate, ...) on every later start; so each setting is given
''' its own value before the settings are saved.
''' </summary>
Partial Public NotInheritable Class LocalSettings
    Private Sub LocalSettings_SettingsSaving(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.SettingsSaving
        For Each p As System.Configuration.SettingsProperty In Properties
            Me(p.Name) = Me(p.Name)
        Next
    End Sub
End Class
