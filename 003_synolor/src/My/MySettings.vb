Namespace My
    Partial Friend NotInheritable Class MySettings
        ''' <summary>
        ''' Under Mono a setting still at its default is saved with an empty value, which the next
        ''' start reads back as "": each setting is set to its own value before the save, so every
        ''' one is written.
        ''' </summary>
        Private Sub MySettings_SettingsSaving(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each p As System.Configuration.SettingsProperty In Me.Properties
                Me(p.Name) = Me(p.Name)
            Next
        End Sub
    End Class
End Namespace
