''' <summary>
''' Checks how ListBox2 takes dropped files and folders: a folder adds the lists inside it, a
''' dropped file already found through its folder is listed once, a wrong extension is reported and
''' discarded, and entries are sorted. The expand, restore and clear menu items are then tried on
''' the list.
''' </summary>
Public Class ListTests
    <Fact>
    Public Sub J03_DroppedFilesAndFoldersAreSortedWithoutRepeats()
        Dim form = StartForm()
        Dim showB As String = NewFolder("b")
        Dim showA As String = NewFolder("a")
        File.WriteAllText(Path.Combine(showB, "b.md5"), "")
        File.WriteAllText(Path.Combine(showB, "x.wav"), "")
        File.WriteAllText(Path.Combine(showA, "a.ffp"), "")
        Using dialogs As New Dialogs()
            ' Folders are dropped b before a, plus b.md5 again on its own; the list ends with
            ' a.ffp then b.md5, each once.
            Drop(form.ListBox2, showB, showA, Path.Combine(showB, "b.md5"), Path.Combine(showB, "x.wav"))
            ' The drop is finished once the discard message appears.
            WaitUntil(Function() dialogs.Texts.Count > 0)
            Assert.Equal({"file extension must be md5, st5, ffp, nfo, txt - discarded: " & Path.Combine(showB, "x.wav") & vbCrLf}, dialogs.Texts)
        End Using
        Dim marker As String = "\\" & Path.DirectorySeparatorChar
        Assert.Equal({showA & marker & "a.ffp", showB & marker & "b.md5"}, form.ListBox2.Items.Cast(Of String)())
        Dim restored As Drawing.Rectangle = form.ListBox2.Bounds
        form.ExpandSizeToolStripMenuItem.PerformClick()
        ' Expand moves the list to 0,0 and widens it to the tab page.
        Assert.Equal({0, 0, form.TabPage1.Width}, {form.ListBox2.Left, form.ListBox2.Top, form.ListBox2.Width})
        form.RestoreSizeToolStripMenuItem.PerformClick()
        Assert.Equal(restored, form.ListBox2.Bounds)
        form.ListBox2.SelectedIndex = 0
        form.ClearSelectedItemsToolStripMenuItem.PerformClick()
        Assert.Equal({showB & marker & "b.md5"}, form.ListBox2.Items.Cast(Of String)())
        form.ClearAllToolStripMenuItem.PerformClick()
        Assert.Empty(form.ListBox2.Items)
        CloseForms()
    End Sub
End Class
