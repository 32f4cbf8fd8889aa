Namespace My
    Partial Friend NotInheritable Class MySettings
        ''' <summary>Monoの保存は一度も代入していない既定値を空で書くので、ユーザー設定をそれぞれ自身の値で代入し直してから保存する。</summary>
        Private Sub MySettings_SettingsSaving(sender As Object, e As ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each Setting As Configuration.SettingsProperty In Properties
                ' Assigning each user-scoped setting its own value marks it as set, so the saved
                ' file holds current values, defaults included, rather than empty ones.
                If Setting.Attributes.Contains(GetType(Configuration.UserScopedSettingAttribute)) Then Me(Setting.Name) = Me(Setting.Name)
            Next
        End Sub
    End Class
End Namespace
