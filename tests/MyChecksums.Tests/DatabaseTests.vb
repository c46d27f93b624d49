Public Class DatabaseTests
    <Fact>
    Public Sub J22_ShowCountsAnswersFromTheDatabase()
        Dim form = StartForm()
        StoreFolder("show1", "0123456789abcdef0123456789abcdef", "fedcba9876543210fedcba9876543210")
        Click(form.show_last_id)
        Assert.Contains("Folders: 1", form.last_id.Text)
        Assert.Contains("Captured md5 checksums: 2", form.last_id.Text)
        Assert.Contains("Folders with Generated checksums: 0", form.last_id.Text)
        CloseForms()
    End Sub
End Class
