Namespace My

    Partial Friend NotInheritable Class MySettings

        ' Mono saves a setting that still holds its default and was never assigned as an empty value,
        ' which a String setting reads back as "" (VehicleDataFile then names the program's folder).
        ' Assigned before the save, every setting is written with its value.
        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each setting As System.Configuration.SettingsProperty In Me.Properties
                Me(setting.Name) = Me(setting.Name)
            Next
        End Sub

    End Class

End Namespace
