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

    <Fact>
    Public Sub J24_HelpFileShipsAndHelpFileReachesIt()
        Dim form = StartForm()
        Dim help As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "mychecksums_help.htm")
        Assert.Contains("Lookup From Clipboard", File.ReadAllText(help))
        File.Copy(help, Path.Combine(Application.StartupPath, "mychecksums_help.htm"), True)
        Using dialogs As New Dialogs()
            Click(form.Help_File)
            ' Mono on Linux can't open a document through the shell, so the program says so.
            Assert.Equal({"could not open: " & Application.StartupPath & "\mychecksums_help.htm"}, dialogs.Texts)
        End Using
        CloseForms()
    End Sub
End Class
