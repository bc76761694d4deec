Namespace My

    Partial Friend NotInheritable Class MySettings

        ' Mono's settings provider writes a value that still holds its default as empty, and the
        ' next start reads that empty string back. Assigning each value to itself before the save
        ' has it written as it is.
        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each value As System.Configuration.SettingsPropertyValue In Me.PropertyValues
                value.PropertyValue = value.PropertyValue
            Next
        End Sub
    End Class
End Namespace
