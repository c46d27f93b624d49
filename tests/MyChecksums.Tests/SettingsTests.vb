Public Class SettingsTests
    <Fact>
    Public Sub J21_SavedSettingsComeBackOnANewStart()
        Dim form = StartForm()
        form.getfilestart.Text = "/music/start"
        form.view_db_max_setting.Text = "250"
        Click(form.savesettings)
        Assert.NotEmpty(Directory.GetFiles(Path.Combine(Scratch, "settings"), "user.config", SearchOption.AllDirectories))
        Global.MyChecksums.My.MySettings.Default.Reload()
        form = StartForm()
        Assert.Equal("/music/start", form.getfilestart.Text)
        Assert.Equal("250", form.view_db_max_setting.Text)
        CloseForms()
    End Sub
End Class
