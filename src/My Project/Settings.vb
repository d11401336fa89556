Namespace My

    ''' <summary>
    ''' Mono saves a setting that still holds its default as an empty value, which loads back as ""
    ''' or as the default of another type. Each value is set to itself before saving, so it is written.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings

        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.SettingsSaving
            For Each Value As System.Configuration.SettingsPropertyValue In Me.PropertyValues
                Value.PropertyValue = Value.PropertyValue
            Next

        End Sub
    End Class
End Namespace
