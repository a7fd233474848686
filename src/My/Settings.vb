' Handles the events of the settings class. Under Mono a user setting that was read but never
' assigned is saved as an empty value, which the next start cannot read, so before each save
' every value is assigned again and is written as it stands.
Namespace My

    Partial Friend NotInheritable Class MySettings

        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each valore As Global.System.Configuration.SettingsPropertyValue In Me.PropertyValues
                valore.PropertyValue = valore.PropertyValue
            Next
        End Sub

    End Class

End Namespace
