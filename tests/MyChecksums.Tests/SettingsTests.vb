''' <summary>
''' Checks the settings round trip on the main form. Values saved with savesettings come back after
''' a reload and a fresh form, and cancelsettings restores them. savetofile writes an ini of
''' key=value lines, which reloadfromfile reads back after an edit. A second test checks the bundled
''' help file and the Help File button.
''' </summary>
Public Class SettingsTests
    <Fact>
    Public Sub J21_SaveCancelFileAndDateFormat()
        Dim form = StartForm()
        form.getfilestart.Text = "/music/start"
        form.view_db_max_setting.Text = "250"
        ' Index 1 of the date format list is yyyy-MM-dd, as the later check shows.
        form.date_fmt_combo.SelectedIndex = 1
        form.save_pos_siz.Checked = True
        form.Size = New Drawing.Size(form.Width + 40, form.Height + 30)
        Dim saved As Drawing.Size = form.Size
        Click(form.savesettings)
        Assert.Equal({form.Width, form.Left}, {Global.MyChecksums.My.MySettings.Default.mcs_width, Global.MyChecksums.My.MySettings.Default.mcs_left})
        ' The saved user.config lands under settings in the scratch folder.
        Assert.NotEmpty(Directory.GetFiles(Path.Combine(Scratch, "settings"), "user.config", SearchOption.AllDirectories))
        ' Reloading drops the in-memory values, so the new form reads only what was saved.
        Global.MyChecksums.My.MySettings.Default.Reload()
        form = StartForm()
        Assert.Equal({"/music/start", "250", "yyyy-MM-dd"}, {form.getfilestart.Text, form.view_db_max_setting.Text, form.date_fmt_combo.Text})
        Assert.Equal(saved, form.Size)
        form.getfilestart.Text = "/elsewhere"
        Click(form.cancelsettings)
        Assert.Equal("/music/start", form.getfilestart.Text)
        Click(form.savetofile)
        Dim ini As String = Path.Combine(Application.StartupPath, "settings", "mychecksums.ini")
        Assert.Contains("getfilestart=/music/start" & Environment.NewLine, File.ReadAllText(ini))
        ' The edit flips show_advanced_options_on_tabs from 0 to -1, VB's True, in the file only.
        File.WriteAllText(ini, File.ReadAllText(ini).Replace("show_advanced_options_on_tabs=0", "show_advanced_options_on_tabs=-1"))
        form.getfilestart.Text = "/elsewhere"
        ' Saving /elsewhere first shows that it is the file, not the saved settings, that brings
        ' back /music/start.
        Click(form.savesettings)
        Using dialogs As New Dialogs()
            Click(form.reloadfromfile)
            Assert.Empty(dialogs.Texts)
        End Using
        Assert.Equal("/music/start", form.getfilestart.Text)
        form.TabControl1.SelectedTab = form.TabPage2
        Assert.True(form.GroupBox6.Visible)
        StoreFolder("show1", "0123456789abcdef0123456789abcdef")
        form.view_db_from.Text = ""
        Click(form.view_db)
        ' The database view writes dates in the chosen yyyy-MM-dd form.
        Assert.Equal(Format(Date.Now, "yyyy-MM-dd"), form.DataGridView4.Rows(0).Cells(1).Value)
        CloseForms()
    End Sub

    <Fact>
    Public Sub J24_HelpFileShipsAndHelpFileReachesIt()
        Dim form = StartForm()
        Dim help As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "mychecksums_help.htm")
        Assert.Contains("Lookup From Clipboard", File.ReadAllText(help))
        ' The help file is copied from the test output to the startup path, the path the Help File
        ' message names.
        File.Copy(help, Path.Combine(Application.StartupPath, "mychecksums_help.htm"), True)
        Using dialogs As New Dialogs()
            Click(form.Help_File)
            ' Mono on Linux can't open a document through the shell, so the program says so.
            Assert.Equal({"could not open: " & Application.StartupPath & "\mychecksums_help.htm"}, dialogs.Texts)
        End Using
        CloseForms()
    End Sub
End Class
