Partial Friend NotInheritable Class Settings

    ''' <summary>
    ''' Mono's settings store writes every setting that the run did not set as an empty value, so
    ''' the string defaults (xEnglish, xLanguage) would be lost after the first start. Assigning
    ''' each value to itself before a save makes the store write the actual value.
    ''' </summary>
    Private Sub Settings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
        For Each value As System.Configuration.SettingsPropertyValue In PropertyValues
            value.PropertyValue = value.PropertyValue
        Next
    End Sub

End Class
