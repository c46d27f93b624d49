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
End Class
