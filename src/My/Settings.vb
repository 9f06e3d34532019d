Namespace My

    Partial Friend NotInheritable Class MySettings

        ' Mono's settings provider writes a setting that still holds its default value as an empty
        ' one, so that the next start reads "" instead of the default; a value marked as changed is
        ' written as it is.
        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.SettingsSaving
            For Each objValue As System.Configuration.SettingsPropertyValue In Me.PropertyValues
                objValue.PropertyValue = objValue.PropertyValue
            Next
        End Sub

    End Class

End Namespace
