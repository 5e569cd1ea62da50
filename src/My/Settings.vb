Namespace My

    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' Mono writes a setting that still holds its default value as empty text, which would read
        ''' back as an empty home page and search engine. Each value is set to itself before the save
        ''' so that it is written as it is.
        ''' </summary>
        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each setting As System.Configuration.SettingsPropertyValue In PropertyValues
                setting.PropertyValue = setting.PropertyValue
            Next
        End Sub
    End Class
End Namespace
