Namespace My

    Partial Friend NotInheritable Class MySettings
        ''' <summary>
        ''' Mono's Save writes each setting not yet read in this run as an empty value; reading them all
        ''' first keeps their defaults.
        ''' </summary>
        Private Sub MySettings_SettingsSaving(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each p As System.Configuration.SettingsProperty In Properties
                Dim unused = Me(p.Name)
            Next
        End Sub
    End Class
End Namespace
