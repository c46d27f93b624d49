''' <summary>
''' Looks up clipboard checksums against the database: a folder with two stored checksums is set up,
''' and the clipboard holds one of them plus an unknown one. DataGridView1 and its summary in
''' DataGridView2 are checked, then an empty clipboard is tried.
''' </summary>
Public Class LookupTests
    <Fact>
    Public Sub J02_ClipboardChecksumIsFoundWithItsFolder()
        Dim form = StartForm()
        Dim id As Integer = StoreFolder("show1", "0123456789abcdef0123456789abcdef")
        ' A second checksum for the same folder id, not on the clipboard, shows up as a missing
        ' entry.
        Call New checksumsTableAdapter().InsertQuery("fedcba9876543210fedcba9876543210", "track1.flac", "m", id, True)
        Clipboard.SetText("0123456789abcdef0123456789abcdef *track0.flac" & vbCrLf & "11111111111111111111111111111111 *other.flac" & vbCrLf)
        Using dialogs As New Dialogs()
            Click(form.lookup_from_clipboard)
            Assert.Empty(dialogs.Texts)
        End Using
        Dim rows = GridRows(form.DataGridView1)
        Dim matched = rows.Single(Function(r) r.Cells(0).Value = "0123456789abcdef0123456789abcdef")
        Assert.Equal("show1", matched.Cells(7).Value)
        Dim missing = rows.Single(Function(r) r.Cells(3).Value = "fedcba9876543210fedcba9876543210")
        Assert.Equal({"", True}, {missing.Cells(0).Value, missing.Cells(6).Value})
        ' For this input the summary cells read 2, 1 and 1.
        Assert.Equal("2", form.DataGridView2.Rows(0).Cells(1).Value)
        Assert.Equal("1", form.DataGridView2.Rows(0).Cells(2).Value)
        Assert.Equal("1", form.DataGridView2.Rows(0).Cells(3).Value)
        Clipboard.Clear()
        Using dialogs As New Dialogs()
            Click(form.lookup_from_clipboard)
            Assert.Equal({"clipboard does not contain delimited text"}, dialogs.Texts)
        End Using
        CloseForms()
    End Sub
End Class
