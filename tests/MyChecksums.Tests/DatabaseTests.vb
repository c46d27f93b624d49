''' <summary>
''' Drives the MyChecksums main form end to end against its database. Each test opens the form with
''' StartForm and seeds folders through StoreFolder, whose returned id keys that folder's checksum
''' and info rows. Info files are added straight through InfoTableAdapter. Each test then clicks
''' buttons, grid cells and menu items, and checks grid contents, table-adapter queries and the
''' message texts that a Dialogs scope collects. Every test ends with CloseForms.
''' </summary>
Public Class DatabaseTests
    <Fact>
    Public Sub J22_ShowCountsAnswersFromTheDatabase()
        Dim form = StartForm()
        ' Two checksum strings after the name give one folder with two captured md5 checksums, and
        ' the summary counts them per checksum.
        StoreFolder("show1", "0123456789abcdef0123456789abcdef", "fedcba9876543210fedcba9876543210")
        Click(form.show_last_id)
        Assert.Contains("Folders: 1", form.last_id.Text)
        Assert.Contains("Captured md5 checksums: 2", form.last_id.Text)
        Assert.Contains("Folders with Generated checksums: 0", form.last_id.Text)
        CloseForms()
    End Sub

    ''' <summary>
    ''' Column 0 holds the name each grid is checked by: folder names in the db grid, volume names
    ''' in the volume grid, file names in the info viewer.
    ''' </summary>
    Private Shared Function Names(grid As DataGridView) As String()
        Return GridRows(grid).Select(Function(r) CStr(r.Cells(0).Value)).ToArray()
    End Function

    <Fact>
    Public Sub J17_ViewDbPagesForwardAndBack()
        Dim form = StartForm()
        For Each name As String In {"f1", "f2", "f3", "f4", "f5"}
            ' Substring(1) supplies the last hex digit, so f3 stores
            ' 0123456789abcdef0123456789abcde3 and each folder's 32-character checksum differs.
            StoreFolder(name, "0123456789abcdef0123456789abcde" & name.Substring(1))
        Next
        ' Paging starts at f2 with two rows per page, so next moves from f2 and f3 to f4 and f5,
        ' and prev comes back.
        form.view_db_from.Text = "f2"
        form.view_db_max.Text = "2"
        Using dialogs As New Dialogs()
            Click(form.view_db)
            Assert.Equal({"f2", "f3"}, Names(form.DataGridView4))
            Click(form.view_db_nxt)
            Assert.Equal({"f4", "f5"}, Names(form.DataGridView4))
            Click(form.view_db_prev)
            Assert.Equal({"f2", "f3"}, Names(form.DataGridView4))
            ' Paging in both directions must raise no message box.
            Assert.Empty(dialogs.Texts)
        End Using
        CloseForms()
    End Sub

    <Fact>
    Public Sub J18_RenameInTheDbGridAndDeleteTheCurrentRow()
        Dim form = StartForm()
        Dim id As Integer = StoreFolder("f1", "0123456789abcdef0123456789abcdef")
        StoreFolder("f2", "fedcba9876543210fedcba9876543210")
        ' An info row under f1 lets the later delete be checked for removing info rows as well.
        Call New InfoTableAdapter().InsertQuery(id, "info.txt", 1, Text.Encoding.ASCII.GetBytes("notes"), Date.Now)
        ' An empty start name lists from the first folder, which puts f1 in row 0.
        form.view_db_from.Text = ""
        Using dialogs As New Dialogs()
            Click(form.view_db)
            ' Renaming f1 to the existing f2 must be refused and the cell restored to f1.
            form.DataGridView4.Rows(0).Cells(0).Value = "f2"
            Assert.Equal({"cannot rename folder because new folder name already exists in database - restoring name"}, dialogs.Texts)
            Assert.Equal({"f1", "f2"}, Names(form.DataGridView4))
            form.DataGridView4.Rows(0).Cells(0).Value = "f1 live"
            Assert.Equal(1, New foldersTableAdapter().GetDataForFolderName("f1 live").Rows.Count)
            ' The delete menu acts on the current row, so the current cell is moved onto row 0,
            ' the renamed folder.
            form.DataGridView4.CurrentCell = form.DataGridView4.Rows(0).Cells(1)
            form.DeleteCurrentRowToolStripMenuItem.PerformClick()
        End Using
        Assert.Equal({"f2"}, Names(form.DataGridView4))
        ' The folder, its checksums and its info rows must all be gone, looked up by the id
        ' StoreFolder returned.
        Assert.Equal(0, New foldersTableAdapter().GetDataForFolderName("f1 live").Rows.Count)
        Assert.Equal(0, New checksumsTableAdapter().GetDataForId(id).Rows.Count)
        Assert.Equal(0, New InfoTableAdapter().GetDataByid(id).Rows.Count)
        CloseForms()
    End Sub

    <Fact>
    Public Sub J06_FromALookupRowToInfoDbViewDbAndVolume()
        Dim form = StartForm()
        Dim id As Integer = StoreFolder("show1", "0123456789abcdef0123456789abcdef")
        StoreFolder("show2", "fedcba9876543210fedcba9876543210")
        Call New InfoTableAdapter().InsertQuery(id, "info.txt", 1, Text.Encoding.ASCII.GetBytes("notes of show1"), Date.Now)
        ' One md5sum-style line (hash, space, asterisk, file name) whose hash matches show1's
        ' stored checksum.
        Clipboard.SetText("0123456789abcdef0123456789abcdef *track0.flac" & vbCrLf)
        Using dialogs As New Dialogs()
            Click(form.lookup_from_clipboard)
            ' Clicking column 7 of the single matching row opens the info viewer on show1's stored
            ' file.
            CellClick(form.DataGridView1, 7, 0)
            Dim viewer = Global.MyChecksums.My.MyProject.Forms.view_info_db
            Assert.Equal("info.txt", viewer.DataGridView1.Rows(0).Cells(0).Value)
            Assert.Contains("notes of show1", viewer.RichTextBox1.Text)
            form.TabControl1.SelectedTab = form.TabPage1
            form.DataGridView1.CurrentCell = form.DataGridView1.Rows(0).Cells(7)
            ' The jump switches to TabPage2 and lists from show1 onward, so show2 follows it.
            form.JumpToViewDBUsingFoldernameOfCurrentRowToolStripMenuItem.PerformClick()
            Assert.Same(form.TabPage2, form.TabControl1.SelectedTab)
            Assert.Equal({"show1", "show2"}, Names(form.DataGridView4))
            form.TabControl1.SelectedTab = form.TabPage1
            form.OpenFoldernameOfCurrentRowInWindowsExplorerToolStripMenuItem1.PerformClick()
            ' StoreFolder puts folders on volume vol1, as J20's counts also show, and the Explorer
            ' command ends in one not-found message for it.
            Assert.Equal({"volume not found: vol1"}, dialogs.Texts)
        End Using
        CloseForms()
    End Sub

    <Fact>
    Public Sub J19_ViewInfoDbShowsTextRtfAndUtf16AndDeletesOne()
        Dim form = StartForm()
        Dim id As Integer = StoreFolder("show1", "0123456789abcdef0123456789abcdef")
        Dim info As New InfoTableAdapter()
        ' The line break, braces and backslash must survive as written, so the viewer must not
        ' read this file as RTF.
        Dim plain As String = "plain notes" & vbLf & "{set} C:\x"
        info.InsertQuery(id, "a.txt", 1, Text.Encoding.ASCII.GetBytes(plain), Date.Now)
        info.InsertQuery(id, "b.rtf", 1, Text.Encoding.ASCII.GetBytes("{\rtf1\ansi rich notes}"), Date.Now)
        ' UTF-16LE bytes led by their byte-order mark, which the viewer must decode as UTF-16
        ' rather than as single bytes.
        info.InsertQuery(id, "c.txt", 1, Text.Encoding.Unicode.GetPreamble().Concat(Text.Encoding.Unicode.GetBytes("wide notes")).ToArray(), Date.Now)
        ' infotot is set to the three files just inserted, so deleting one must bring it to 2.
        Call New foldersTableAdapter().UpdateInfotot(3, "show1")
        form.view_db_from.Text = ""
        Click(form.view_db)
        CellClick(form.DataGridView4, 2, 0)
        Dim viewer = Global.MyChecksums.My.MyProject.Forms.view_info_db
        Assert.Equal({"a.txt", "b.rtf", "c.txt"}, Names(viewer.DataGridView1))
        ' Pairs each expected text with its row index: a.txt is row 0, b.rtf row 1, c.txt row 2.
        For Each shown In {plain, "rich notes", "wide notes"}.Select(Function(text, row) New With {text, row})
            CellClick(viewer.DataGridView1, 0, shown.row)
            Assert.Equal(shown.text, viewer.RichTextBox1.Text.Trim())
        Next
        ' Row 1 is b.rtf, the file the delete menu removes.
        viewer.DataGridView1.CurrentCell = viewer.DataGridView1.Rows(1).Cells(0)
        Using dialogs As New Dialogs()
            viewer.DeleteInfoFileInCurrentRowFromDBToolStripMenuItem.PerformClick()
        End Using
        Assert.Equal({"a.txt", "c.txt"}, Names(viewer.DataGridView1))
        Assert.Equal(2, info.GetDataByid(id).Rows.Count)
        Assert.Equal(2, New foldersTableAdapter().GetDataForFolderName("show1").Rows(0).Item("infotot"))
        CloseForms()
    End Sub

    <Fact>
    Public Sub J20_LoadByVolumeShowsAndDeletesAVolume()
        Dim form = StartForm()
        Dim folders As New foldersTableAdapter()
        Dim id As Integer = StoreFolder("show1", "0123456789abcdef0123456789abcdef")
        Call New InfoTableAdapter().InsertQuery(id, "info.txt", 1, Text.Encoding.ASCII.GetBytes("notes"), Date.Now)
        StoreFolder("show2", "fedcba9876543210fedcba9876543210")
        StoreFolder("show3", "00000000000000000000000000000003")
        ' Moving show3 to vol2 leaves show1 and show2 on vol1, hence the counts 2 and 1.
        folders.UpdateVolumeLastseen("vol2", Date.Now, "", "show3")
        Using dialogs As New Dialogs()
            form.show_advanced_options_on_tabs.CheckState = CheckState.Checked
            Click(form.load_by_volume)
            Assert.Equal({"vol1", "vol2"}, Names(form.DataGridView7))
            Assert.Equal({"2", "1"}, GridRows(form.DataGridView7).Select(Function(r) CStr(r.Cells(1).Value)))
            ' Row 0 is vol1, so both volume menu commands act on show1 and show2.
            form.DataGridView7.CurrentCell = form.DataGridView7.Rows(0).Cells(0)
            form.ShowAllFoldersInDatabaseForThisVolumeToolStripMenuItem.PerformClick()
            Assert.Equal({"show1", "show2"}, Names(form.DataGridView4))
            form.DeleteAllFoldersInDatabaseForThisVolumeToolStripMenuItem.PerformClick()
        End Using
        ' Deleting vol1 takes its folders with their checksum and info rows, while vol2's folder
        ' stays.
        Assert.Equal(0, folders.GetDataByVolume("vol1").Rows.Count)
        Assert.Equal(0, New checksumsTableAdapter().GetDataForId(id).Rows.Count)
        Assert.Equal(0, New InfoTableAdapter().GetDataByid(id).Rows.Count)
        Assert.Equal(1, folders.GetDataByVolume("vol2").Rows.Count)
        CloseForms()
    End Sub

    <Fact>
    Public Sub J23_RepairVerifiesASoundDatabaseAndRebuildsADamagedOne()
        Dim form = StartForm()
        For Each name As String In {"f1", "f2", "f3"}
            StoreFolder(name, "0123456789abcdef0123456789abcde" & name.Substring(1))
        Next
        Using dialogs As New Dialogs()
            Click(form.repair_info)
            Assert.Equal({"Confirm Repair Mychecksums Info db", "Mychecksums Info db verifies ok so no need for repair"}, dialogs.Texts)
        End Using
        ' Damage the page of the unique index on foldername; the rows themselves stay readable.
        Dim db As String = Path.Combine(Application.StartupPath, "mychecksums.sdf")
        ' sqlite3 reports the root page number of the automatic unique index on folders.
        Dim page As Integer = CInt(Run("sqlite3", """" & db & """ ""SELECT rootpage FROM sqlite_master WHERE name LIKE 'sqlite_autoindex_folders%'""", Scratch).Trim())
        Using file As FileStream = IO.File.OpenWrite(db)
            ' Pages count from 1 and are taken as 4096 bytes, so root page 3 starts at byte 8192,
            ' and eight 0xFF bytes overwrite the start of that index page.
            file.Position = (page - 1) * 4096
            file.Write({&HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF}, 0, 8)
        End Using
        Using dialogs As New Dialogs()
            Click(form.repair)
            ' The first repair finds the damage and asks before rebuilding; the second click must
            ' then find the file sound.
            Assert.Equal({"Confirm Repair Mychecksums db", "Mychecksums db fails verify - ok to continue with repair"}, dialogs.Texts)
        End Using
        Using dialogs As New Dialogs()
            Click(form.repair)
            Assert.Equal("Mychecksums db verifies ok so no need for repair", dialogs.Texts.Last())
        End Using
        ' Only the index page was damaged, so all three folders survive the rebuild and f2 is
        ' still found by name.
        Assert.Equal(1, New foldersTableAdapter().GetDataForFolderName("f2").Rows.Count)
        Assert.Equal(3, New foldersTableAdapter().cntfoldersQuery())
        CloseForms()
    End Sub

    <Fact>
    Public Sub J26_TestUtfReadsEachStoredInfoFilesMark()
        Dim form = StartForm()
        Dim id As Integer = StoreFolder("show1", "0123456789abcdef0123456789abcdef")
        Dim info As New InfoTableAdapter()
        info.InsertQuery(id, "a.txt", 1, Text.Encoding.ASCII.GetBytes("plain notes"), Date.Now)
        info.InsertQuery(id, "c.txt", 1, Text.Encoding.Unicode.GetPreamble().Concat(Text.Encoding.Unicode.GetBytes("wide notes")).ToArray(), Date.Now)
        Dim printed As New StringWriter()
        Dim listener As New TextWriterTraceListener(printed)
        ' test_utf reports through Trace, so its output is captured here, and the listener is
        ' removed in Finally so later tests don't write into this StringWriter.
        Trace.Listeners.Add(listener)
        Try
            Using dialogs As New Dialogs()
                form.test_utf.Visible = True
                Click(form.test_utf)
                Assert.Empty(dialogs.Texts)
            End Using
        Finally
            Trace.Listeners.Remove(listener)
        End Try
        ' Only c.txt carries the UTF-16LE mark, so a.txt prints nothing and the single line names
        ' the file and its folder.
        Assert.Equal("utf16le: c.txt - show1", printed.ToString().Trim())
        CloseForms()
    End Sub
End Class
