Namespace My
    Partial Friend NotInheritable Class MySettings
        'Mono saves a StringCollection changed in place as empty: assigning it marks it changed.
        Private Sub MySettings_SettingsSaving() Handles Me.SettingsSaving
            Me.tims0 = Me.tims0
            Me.tims1 = Me.tims1
            Me.pctlvldis = Me.pctlvldis
        End Sub
    End Class
End Namespace
