Namespace My
    Partial Friend NotInheritable Class MySettings
        ''' <summary>
        ''' Under Mono a string setting that was read but never assigned is saved as empty, so
        ''' every setting is assigned its own value first.
        ''' </summary>
        Public Overrides Sub Save()
            For Each prop As Global.System.Configuration.SettingsProperty In Me.Properties
                Me(prop.Name) = Me(prop.Name)
            Next
            MyBase.Save()
        End Sub
    End Class
End Namespace
