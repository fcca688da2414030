Namespace My

    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' Mono's Save writes each setting that was never assigned with an empty value, so a String
        ''' setting reads "" instead of its default from then on: there each is assigned its own value first.
        ''' </summary>
        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            If Not Form1.OnMono Then Exit Sub
            For Each Value As System.Configuration.SettingsPropertyValue In PropertyValues
                Value.PropertyValue = Value.PropertyValue
            Next
        End Sub
    End Class
End Namespace
