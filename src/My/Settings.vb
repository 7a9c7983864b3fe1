Namespace My

    Partial Friend NotInheritable Class MySettings

        ' Mono saves a setting that still holds its default as an empty value, and a text setting
        ' reads that back as empty text (the names vanish at the next start). Each value is set to
        ' itself first, so the saved file holds it.
        Public Overrides Sub Save()
            For Each Value As Global.System.Configuration.SettingsPropertyValue In PropertyValues
                Value.PropertyValue = Value.PropertyValue
            Next
            MyBase.Save()
        End Sub

    End Class

End Namespace
