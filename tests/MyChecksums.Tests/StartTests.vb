''' <summary>
''' Checks start-up against the databases: with both present the window has five tab pages, is not
''' marked NO DATABASE FOUND, and enables both lookups; with the info database deleted, it shows one
''' message, takes that title and disables both lookups.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub J01_StartFindsDatabasesAndEnablesLookups()
        Dim form = StartForm()
        Assert.Equal(5, form.TabControl1.TabPages.Count)
        Assert.True(form.lookup_from_clipboard.Enabled)
        Assert.True(form.lookup_from_files.Enabled)
        Assert.DoesNotContain("NO DATABASE FOUND", form.Text)
        CloseForms()
    End Sub

    <Fact>
    Public Sub J01_AMissingDatabaseDisablesTheLookups()
        ' StartForm lays down fresh databases and tools; closing its window lets the next Show
        ' start over without the info database.
        StartForm()
        CloseForms()
        File.Delete(Path.Combine(Application.StartupPath, "mychecksumsInfo.sdf"))
        Dim form = Global.MyChecksums.My.MyProject.Forms.mychecksums
        Using dialogs As New Dialogs()
            form.Show()
            Application.DoEvents()
            Assert.Equal({"could not find mychecksum database so lookups are disabled:" & vbCrLf & Application.StartupPath & "\mychecksums.sdf"}, dialogs.Texts)
        End Using
        Assert.Equal("NO DATABASE FOUND", form.Text)
        Assert.False(form.lookup_from_clipboard.Enabled)
        Assert.False(form.lookup_from_files.Enabled)
        CloseForms()
    End Sub
End Class
