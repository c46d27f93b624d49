''' <summary>
''' Drives the main form through its folder work end to end. Each test starts the form and builds
''' show folders on disk with MakeShow. It adds them to the DataGridView3 grid through Get Fld, a
''' drop or Get All, then presses the form's buttons and menu items. It checks the grid cells, the
''' files written beside the folders and the database rows read back through the table adapters. The
''' private helpers chain in that order, so LoadedShow leaves a row whose sums are both generated
''' and loaded. Messages are captured inside a Dialogs scope so runs that ask to confirm can go on.
''' </summary>
Public Class FolderTests
    ''' <summary>
    ''' Column of DataGridView3 that holds the folder's full path: after Get Fld on show it reads
    ''' show, and after a rename in the grid it reads the new path.
    ''' </summary>
    Private Const Fn As Integer = 15

    ''' <summary>Get Fld on one folder: the folder dialog opens on the start folder and is answered OK.</summary>
    Private Shared Sub GetFld(form As Global.MyChecksums.mychecksums, folder As String)
        form.getfilestart.Text = folder
        ' The Dialogs scope stays open for the whole click, so the folder dialog and any message
        ' are answered instead of blocking the test.
        Using dialogs As New Dialogs()
            Click(form.get_fld)
        End Using
    End Sub

    ''' <summary>Clicks a button whose run asks to confirm; returns the messages shown.</summary>
    Private Shared Function Confirmed(button As Button) As List(Of String)
        Using dialogs As New Dialogs()
            Click(button)
            ' Texts is read before the scope ends, so the caller gets every message shown during
            ' the click; most callers drop it.
            Return dialogs.Texts
        End Using
    End Function

    ''' <summary>A show on the grid, its sums generated and loaded to the database.</summary>
    Private Shared Function LoadedShow(form As Global.MyChecksums.mychecksums, name As String) As String
        Dim show As String = MakeShow(NewFolder("music"), name)
        GetFld(form, show)
        ' Generating comes before loading, so the loaded row already has its generated file.
        Confirmed(form.gen_sel)
        Confirmed(form.load_sel)
        Return show
    End Function

    <Fact>
    Public Sub J07_GetFldAddsTheFolderWithItsCounts()
        Dim form = StartForm()
        Dim show As String = MakeShow(NewFolder("music"), "show1")
        GetFld(form, show)
        ' A fresh show gives one row whose name column is the folder name and whose columns 3, 5
        ' and 6 each read 1; column 8 is empty for it.
        Dim row = GridRows(form.DataGridView3).Single()
        Assert.Equal({"show1", "1", "1", "1", show}, {row.Cells(1).Value, row.Cells(3).Value, row.Cells(5).Value, row.Cells(6).Value, row.Cells(Fn).Value})
        Assert.Equal("", row.Cells(8).Value)
        CloseForms()
    End Sub

    <Fact>
    Public Sub J08_DroppedFoldersAndGetAllBecomeRows()
        Dim form = StartForm()
        Dim music As String = NewFolder("music")
        Using dialogs As New Dialogs()
            ' The two shows are dropped in reverse order; the test waits until both rows exist and
            ' the cursor is back to default before looking for the 'folders added: 2' message.
            Drop(form.DataGridView3, MakeShow(music, "show2"), MakeShow(music, "show1"))
            WaitUntil(Function() GridRows(form.DataGridView3).Count = 2 AndAlso form.Cursor = Cursors.Default)
            Assert.Contains(dialogs.Texts, Function(t) t.StartsWith("folders added: 2"))
        End Using
        ' Rows come out sorted by name, show1 before show2, whatever the drop order.
        Assert.Equal({"show1", "show2"}, GridRows(form.DataGridView3).Select(Function(r) CStr(r.Cells(1).Value)))
        ' After clearing the grid, Get All on the parent adds every show folder in it, the new
        ' show3 included, again sorted by name.
        form.DataGridView3.Rows.Clear()
        MakeShow(music, "show3")
        form.getfilestart.Text = music
        Confirmed(form.get_all)
        Assert.Equal({"show1", "show2", "show3"}, GridRows(form.DataGridView3).Select(Function(r) CStr(r.Cells(1).Value)))
        CloseForms()
    End Sub

    <Fact>
    Public Sub J09_GenSelWritesTheGeneratedFileAndKeepsTheOldOne()
        Dim form = StartForm()
        Dim show As String = MakeShow(NewFolder("music"), "show1")
        GetFld(form, show)
        Confirmed(form.gen_sel)
        ' The generated file sits in the show folder, named after the folder plus
        ' _mychecksums.txt.
        Dim generated As String = File.ReadAllText(Path.Combine(show, "show1_mychecksums.txt"))
        Assert.StartsWith(";generated at: ", generated)
        ' Each md5 line is the lowercase hash, two spaces, the file name and CRLF; the wav gets
        ' [shntool] where a hash would be; the ffp check takes the ffp list from index 8, which
        ' skips the 8 characters of 't1.flac:' so only the checksum and line end are compared.
        Assert.Contains(Md5Of(Path.Combine(show, "t1.flac")) & "  t1.flac" & vbCrLf, generated)
        Assert.Contains("  [shntool]  t2.wav" & vbCrLf, generated)
        Assert.Contains("t1.flac:" & File.ReadAllText(Path.Combine(show, "show1.ffp")).Substring(8), generated)
        ' The rename leaves show1_mychecksums.txt behind; generating again keeps it unchanged as
        ' show1_mychecksums.txt_oldver001.txt and writes a new file named after show1 live, with
        ' that name on its ;for folder: line.
        Dim renamed As String = Path.Combine(Path.GetDirectoryName(show), "show1 live")
        Directory.Move(show, renamed)
        form.DataGridView3.Rows.Clear()
        GetFld(form, renamed)
        Confirmed(form.gen_sel)
        Assert.Equal(generated, File.ReadAllText(Path.Combine(renamed, "show1_mychecksums.txt_oldver001.txt")))
        Assert.Contains(";for folder: show1 live" & vbCrLf, File.ReadAllText(Path.Combine(renamed, "show1 live_mychecksums.txt")))
        ' A Guid in the name keeps this show's file name distinct inside generated_files under the
        ' startup path, a folder not tied to any one show.
        Dim elsewhere As String = MakeShow(NewFolder("music"), "show" & Guid.NewGuid().ToString("N"))
        form.put_gen_in_other_folder.Checked = True
        form.DataGridView3.Rows.Clear()
        GetFld(form, elsewhere)
        Confirmed(form.gen_sel)
        ' With put_gen_in_other_folder ticked, the file goes to generated_files under the startup
        ' path instead of the show folder.
        Assert.True(File.Exists(Path.Combine(Application.StartupPath, "generated_files", Path.GetFileName(elsewhere) & "_mychecksums.txt")))
        form.DataGridView3.Rows.Clear()
        GetFld(form, elsewhere)
        ' Added again, the row finds that file elsewhere: column 7 is ticked and its cell is not
        ' coloured PeachPuff.
        Dim row = GridRows(form.DataGridView3).Single()
        Assert.Equal(True, row.Cells(7).FormattedValue)
        Assert.NotEqual(Drawing.Color.PeachPuff, row.Cells(7).Style.BackColor)
        ' The option is cleared so the later gen_sel runs write into the show folders again.
        form.put_gen_in_other_folder.Checked = False
        ' A folder whose many broken links fill md5deep's error stream still gets its file.
        Dim links As String = MakeShow(NewFolder("music"), "links")
        ' Each of the 600 entries is a symlink to /nowhere named by 150 x's, the index and .dat,
        ' for example xxx...x1.dat, so every link is broken and has a long name.
        For i As Integer = 1 To 600
            Run("ln", "-s /nowhere " & New String("x"c, 150) & i & ".dat", links)
        Next
        form.DataGridView3.Rows.Clear()
        GetFld(form, links)
        Confirmed(form.gen_sel)
        Assert.True(File.Exists(Path.Combine(links, "links_mychecksums.txt")))
        ' A wav that shntool can't read, and then a missing md5deep, are reported and no file is
        ' written.
        Dim broken As String = MakeShow(NewFolder("music"), "broken")
        ' A .wav holding plain text is the file shntool can't read.
        File.WriteAllText(Path.Combine(broken, "bad.wav"), "not audio")
        Dim untooled As String = MakeShow(NewFolder("music"), "untooled")
        For Each folder As String In {broken, untooled}
            ' md5deep.exe is removed from the startup path only on the second pass, so the broken
            ' folder fails on its wav alone and the untooled one on the missing tool.
            If folder = untooled Then File.Delete(Path.Combine(Application.StartupPath, "md5deep.exe"))
            form.DataGridView3.Rows.Clear()
            GetFld(form, folder)
            Confirmed(form.gen_sel)
            ' In both passes column 14 holds a message and no _mychecksums.txt appears; the folder
            ' path is the assertion's message to tell the passes apart.
            Assert.NotEqual("", CStr(GridRows(form.DataGridView3).Single().Cells(14).Value))
            Assert.False(File.Exists(Path.Combine(folder, Path.GetFileName(folder) & "_mychecksums.txt")), folder)
        Next
        CloseForms()
    End Sub

    <Fact>
    Public Sub J10_LoadSelStoresChecksumsAndInfoFilesOnce()
        Dim form = StartForm()
        Dim show As String = LoadedShow(form, "show1")
        ' Column 12 is ticked once the folder is in the database.
        Assert.Equal(True, GridRows(form.DataGridView3)(0).Cells(12).FormattedValue)
        ' show_last_id writes the database totals into last_id; for one show they read 1 folder, 2
        ' info files and 1 md5 checksum.
        Click(form.show_last_id)
        Dim counts As String = form.last_id.Text
        Assert.Contains("Folders: 1", counts)
        Assert.Contains("Captured info files: 2", counts)
        Assert.Contains("Captured md5 checksums: 1", counts)
        ' The adapters read back 3 checksum rows for show1 and 2 info rows for its folder id.
        Assert.Equal(3, New checksums_for_folderTableAdapter().GetData("show1").Rows.Count)
        Assert.Equal(2, New InfoTableAdapter().GetDataByid(New foldersTableAdapter().GetDataForFolderName("show1").Rows(0).Item("id")).Rows.Count)
        ' Loading the same folder again leaves both the totals text and the checksum rows
        ' unchanged.
        Confirmed(form.load_sel)
        Click(form.show_last_id)
        Assert.Equal(counts, form.last_id.Text)
        Assert.Equal(3, New checksums_for_folderTableAdapter().GetData("show1").Rows.Count)
        ' A new .txt is picked up when the folder is added again; the row still shows columns 7
        ' and 12 ticked, and the next load raises the captured info files from 2 to 3.
        File.WriteAllText(Path.Combine(show, "more.txt"), "more notes")
        form.DataGridView3.Rows.Clear()
        GetFld(form, show)
        Dim row = GridRows(form.DataGridView3).Single()
        Assert.Equal({True, True}, {row.Cells(7).FormattedValue, row.Cells(12).FormattedValue})
        Confirmed(form.load_sel)
        Assert.Equal(True, row.Cells(12).FormattedValue)
        Click(form.show_last_id)
        Assert.Contains("Captured info files: 3", form.last_id.Text)
        ' With view_db_from empty, view_db fills DataGridView4, whose first row has column 5
        ' ticked.
        form.view_db_from.Text = ""
        Click(form.view_db)
        Assert.Equal(True, form.DataGridView4.Rows(0).Cells(5).FormattedValue)
        CloseForms()
    End Sub

    <Fact>
    Public Sub J12_LoadForFolderRenameRenamesTheDatabaseEntry()
        Dim form = StartForm()
        Dim show As String = LoadedShow(form, "show1")
        Dim renamed As String = Path.Combine(Path.GetDirectoryName(show), "show1 live")
        Directory.Move(show, renamed)
        ' The option is ticked inside a Dialogs scope so any message it shows is captured.
        Using dialogs As New Dialogs()
            form.load_for_folder_rename.Checked = True
        End Using
        GetFld(form, renamed)
        ' The load moves the database entry from show1 to show1 live and renames the generated
        ' file to match the folder.
        Confirmed(form.load_sel)
        Assert.Equal(0, New foldersTableAdapter().GetDataForFolderName("show1").Rows.Count)
        Assert.Equal(1, New foldersTableAdapter().GetDataForFolderName("show1 live").Rows.Count)
        Assert.True(File.Exists(Path.Combine(renamed, "show1 live_mychecksums.txt")))
        form.DataGridView3.Rows.Clear()
        ' Once folder and file names agree, a second rename load only writes a message into column
        ' 14.
        GetFld(form, renamed)
        Confirmed(form.load_sel)
        Assert.Equal("folder name and generated file name are in sync - so nothing to try to rename from", GridRows(form.DataGridView3)(0).Cells(14).Value)
        CloseForms()
    End Sub

    <Fact>
    Public Sub J13_UpdateSelVolStoresTheOverrideVolume()
        Dim form = StartForm()
        LoadedShow(form, "show1")
        form.ovr_vol.Text = "BACKUP0"
        ' Double-clicking the override volume steps its trailing number: BACKUP0 becomes BACKUP1.
        Raise(form.ovr_vol, "OnDoubleClick", EventArgs.Empty)
        Assert.Equal("BACKUP1", form.ovr_vol.Text)
        ' The subfolder is stored with a leading backslash, shows becoming \shows, and column 13
        ' of the row shows the new volume.
        form.ovr_subfld.Text = "shows"
        Confirmed(form.Update_sel_loc)
        Dim folder = New foldersTableAdapter().GetDataForFolderName("show1").Rows(0)
        Assert.Equal({"BACKUP1", "\shows"}, {folder.Item("volume"), folder.Item("subfolder")})
        Assert.Equal("BACKUP1", GridRows(form.DataGridView3)(0).Cells(13).Value)
        CloseForms()
    End Sub

    <Fact>
    Public Sub J15_EditingTheNameRenamesTheFolder()
        Dim form = StartForm()
        Dim show As String = MakeShow(NewFolder("music"), "show1")
        GetFld(form, show)
        ' Setting the name cell renames the folder on disk at once and shows no message.
        Using dialogs As New Dialogs()
            GridRows(form.DataGridView3)(0).Cells(1).Value = "show2"
            Assert.Empty(dialogs.Texts)
        End Using
        Dim renamed As String = Path.Combine(Path.GetDirectoryName(show), "show2")
        Assert.True(Directory.Exists(renamed))
        Assert.False(Directory.Exists(show))
        Assert.Equal(renamed, GridRows(form.DataGridView3)(0).Cells(Fn).Value)
        CloseForms()
    End Sub

    <Fact>
    Public Sub J16_InfoColumnOpensTheInfoFilesOnDisk()
        Dim form = StartForm()
        Dim show As String = MakeShow(NewFolder("music"), "show1")
        ' The second line mixes braces, a backslash and an accented letter, which the viewer shows
        ' unchanged.
        File.WriteAllText(Path.Combine(show, "info.txt"), "notes of show1" & vbCrLf & "{set} C:\x é")
        GetFld(form, show)
        Using dialogs As New Dialogs()
            ' Clicking column 3 of row 0 opens view_info_file with the folder's info files listed.
            CellClick(form.DataGridView3, 3, 0)
        End Using
        Dim viewer = Global.MyChecksums.My.MyProject.Forms.view_info_file
        Assert.True(viewer.Visible)
        Dim info = GridRows(viewer.DataGridView1).Single(Function(r) CStr(r.Cells(2).Value).EndsWith("info.txt"))
        Assert.Equal({"notes of show1", "{set} C:\x é"}, viewer.RichTextBox1.Lines)
        ' Ticking the file's first column in the viewer records its path, wrapped in semicolons,
        ' in column 16 of the main row.
        info.Cells(0).Value = True
        Assert.Equal(";" & CStr(info.Cells(2).Value) & ";", GridRows(form.DataGridView3)(0).Cells(16).Value)
        Using dialogs As New Dialogs()
            ' Opening the viewer again shows the same file still ticked.
            CellClick(form.DataGridView3, 3, 0)
        End Using
        viewer = Global.MyChecksums.My.MyProject.Forms.view_info_file
        Assert.Equal(True, GridRows(viewer.DataGridView1).Single(Function(r) CStr(r.Cells(2).Value).EndsWith("info.txt")).Cells(0).FormattedValue)
        ' With that file ticked, the load stores no info rows for the folder.
        Confirmed(form.load_sel)
        Assert.Empty(New InfoTableAdapter().GetDataByid(New foldersTableAdapter().GetDataForFolderName("show1").Rows(0).Item("id")).Rows)
        CloseForms()
    End Sub

    <Fact>
    Public Sub J04_LookupListboxKeepsTheGroupAndReportsMissingEntries()
        Dim form = StartForm()
        Dim show As String = LoadedShow(form, "show1")
        ' Get Folder lists the start folder's checksum lists in ListBox2; each entry is the
        ' folder, the marker \\ and the separator, then the file name.
        Dim lists As String = NewFolder("lists")
        File.Copy(Path.Combine(show, "show1.ffp"), Path.Combine(lists, "show1.ffp"))
        form.getfilestart.Text = lists
        Using dialogs As New Dialogs()
            form.GetFolderToolStripMenuItem.PerformClick()
        End Using
        Assert.Equal({lists & "\\" & Path.DirectorySeparatorChar & "show1.ffp"}, form.ListBox2.Items.Cast(Of String)())
        Using dialogs As New Dialogs()
            ' Lookup from the listed ffp fills DataGridView1 between a 'start of' row naming the
            ' list folder and an 'end of' row: t1.flac is matched to show1, while t2.wav, stored
            ' for show1 but absent from the list, gets an empty first cell and a ticked column 6.
            Click(form.lookup_from_files)
        End Using
        Dim rows = GridRows(form.DataGridView1)
        Assert.Equal({"start of", lists}, {rows.First().Cells(0).Value, rows.First().Cells(1).Value})
        Dim matched = rows.Single(Function(r) CStr(r.Cells(4).Value) = "t1.flac")
        Assert.Equal({"show1", True}, {matched.Cells(7).Value, matched.Cells(6).Value})
        Dim missing = rows.Single(Function(r) CStr(r.Cells(4).Value) = "t2.wav")
        Assert.Equal({"", True}, {missing.Cells(0).Value, missing.Cells(6).Value})
        Assert.Equal("end of", rows.Last().Cells(0).Value)
        CloseForms()
    End Sub

    <Fact>
    Public Sub J05_NotepadReceivesTheSelectedFile()
        Dim form = StartForm()
        Dim bin As String = NewFolder("bin")
        Dim received As String = Path.Combine(bin, "received")
        ' A shell script named notepad, put first on PATH, writes its first argument to received,
        ' so the test sees which file the program opened.
        File.WriteAllText(Path.Combine(bin, "notepad"), "#!/bin/sh" & vbLf & "echo ""$1"" > """ & received & """" & vbLf)
        Run("chmod", "+x notepad", bin)
        Dim searchPath As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", bin & ":" & searchPath)
        Try
            Dim lists As String = NewFolder("lists")
            ' An empty .md5 is enough to be listed.
            File.WriteAllText(Path.Combine(lists, "a.md5"), "")
            form.getfilestart.Text = lists
            Using dialogs As New Dialogs()
                form.GetFolderToolStripMenuItem.PerformClick()
                form.ListBox2.SelectedIndex = 0
                form.ShowInNotepadToolStripMenuItem.PerformClick()
                WaitUntil(Function() File.Exists(received), 10)
                ' The only message captured is the folder browser's title.
                Assert.Equal({"Browse For Folder"}, dialogs.Texts)
            End Using
            ' The redirect creates received before echo writes into it, so the test waits a moment
            ' before reading the path.
            Threading.Thread.Sleep(200)
            Assert.Equal(Path.Combine(lists, "a.md5"), File.ReadAllText(received).Trim())
        Finally
            ' PATH is restored even when an assertion fails, so later tests don't start the fake
            ' notepad.
            Environment.SetEnvironmentVariable("PATH", searchPath)
        End Try
        CloseForms()
    End Sub

    <Fact>
    Public Sub J11_LoadSelByFilenameStoresOnlyTheTickedFiles()
        Dim form = StartForm()
        Dim lists As String = NewFolder("lists")
        ' showA has an md5, a txt and an ffp, showB only an md5 and showC a txt and an ffp, so
        ' grouping by base name gives three rows.
        File.WriteAllText(Path.Combine(lists, "showA.md5"), "0123456789abcdef0123456789abcdef *a.flac" & vbCrLf)
        File.WriteAllText(Path.Combine(lists, "showB.md5"), "fedcba9876543210fedcba9876543210 *b.flac" & vbCrLf)
        ' Listed in the file system's order, not by name, the files of one name may come apart.
        For Each name As String In {"showA", "showC"}
            File.WriteAllText(Path.Combine(lists, name & ".txt"), "notes")
            File.WriteAllText(Path.Combine(lists, name & ".ffp"), "a.flac:00000000000000000000000000000001" & vbCrLf)
        Next
        Using dialogs As New Dialogs()
            form.load_by_filename.Checked = True
        End Using
        GetFld(form, lists)
        Dim rows = GridRows(form.DataGridView3)
        Assert.Equal({"showA", "showB", "showC"}, rows.Select(Function(r) CStr(r.Cells(1).Value)))
        ' showA's row counts one file of each kind.
        Assert.Equal({"1", "1", "1"}, {rows(0).Cells(3).Value, rows(0).Cells(5).Value, rows(0).Cells(6).Value})
        ' Unticking showB keeps it out: the load stores showA's md5 and ffp checksums together,
        ' compared here in sorted order, and no folder named showB.
        rows(1).Cells(0).Value = False
        Confirmed(form.load_sel)
        Dim stored = New checksums_for_folderTableAdapter().GetData("showA")
        Assert.Equal({"00000000000000000000000000000001", "0123456789abcdef0123456789abcdef"}, stored.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r.Item("checksum"))).OrderBy(Function(c) c))
        Assert.Equal(0, New foldersTableAdapter().GetDataForFolderName("showB").Rows.Count)
        CloseForms()
    End Sub

    <Fact>
    Public Sub J14_SelectionHelpers()
        Dim form = StartForm()
        ' show1 is generated and loaded while show2 is only added, so the helpers below can tell
        ' them apart.
        LoadedShow(form, "show1")
        GetFld(form, MakeShow(NewFolder("music"), "show2"))
        Dim ticks As Func(Of Boolean()) = Function() GridRows(form.DataGridView3).Select(Function(r) CBool(r.Cells(0).Value)).ToArray()
        Using dialogs As New Dialogs()
            Click(form.sel_none)
            Assert.Equal({False, False}, ticks())
            Click(form.sel_all)
            Assert.Equal({True, True}, ticks())
            ' Missing a generated file picks show2; toggling flips every tick; not in the database
            ' picks show2 again; neither row has a generated file named unlike its folder; both
            ' rows have no message.
            form.SetSelectToOnlyFoldersMissingAGeneratedFileToolStripMenuItem.PerformClick()
            Assert.Equal({False, True}, ticks())
            form.ToggleSelectValueToolStripMenuItem.PerformClick()
            Assert.Equal({True, False}, ticks())
            form.SetSelectToOnlyFoldersWhereTheFolderNameIsNotInTheDatabaseToolStripMenuItem.PerformClick()
            Assert.Equal({False, True}, ticks())
            form.SetSelectToOnlyFoldersWithAGeneratedFileNotMatchingTheFolderNameToolStripMenuItem.PerformClick()
            Assert.Equal({False, False}, ticks())
            form.SetSelectToOnlyFoldersWithNoMessageToolStripMenuItem.PerformClick()
            Assert.Equal({True, True}, ticks())
            ' With the current cell on show1's row, selecting by its volume leaves out show2,
            ' which was never loaded.
            form.DataGridView3.CurrentCell = GridRows(form.DataGridView3)(0).Cells(1)
            form.SetSelectToOnlyFoldersWithVolumeOfCurrentRowToolStripMenuItem.PerformClick()
            Assert.Equal({True, False}, ticks())
            ' clr_sel removes the ticked rows, leaving show2, and clr_all then empties the grid.
            Click(form.clr_sel)
            Assert.Equal({"show2"}, GridRows(form.DataGridView3).Select(Function(r) CStr(r.Cells(1).Value)))
            Click(form.clr_all)
            Assert.Empty(GridRows(form.DataGridView3))
            ' None of these helpers shows a message.
            Assert.Empty(dialogs.Texts)
        End Using
        CloseForms()
    End Sub

    <Fact>
    Public Sub J25_ExtensionsFromGeneratedFilesAreScannedTransferredAndLoaded()
        Dim form = StartForm()
        Dim show As String = MakeShow(NewFolder("music"), "show1")
        File.WriteAllText(Path.Combine(show, "cover.jpg"), "not a picture")
        GetFld(form, show)
        Confirmed(form.gen_sel)
        Confirmed(form.load_sel)
        Using dialogs As New Dialogs()
            ' With no extension chosen, ext_process stops with a message.
            form.show_advanced_options_on_tabs.CheckState = CheckState.Checked
            Click(form.ext_process)
            Assert.Equal("must select at least one extension to load its checksums into the database", dialogs.Texts.Last())
            ' Scanning finds the jpg extension once, for cover.jpg.
            Click(form.ext_scan)
            Dim found = GridRows(form.DataGridView5).Single()
            Assert.Equal({"jpg", "1"}, {found.Cells(1).Value, found.Cells(2).Value})
            ' Ticking it and transferring moves it to DataGridView6, and saving puts it in the
            ' ext_array setting.
            found.Cells(0).Value = True
            Click(form.ext_transfer)
            Assert.Equal({"jpg"}, GridRows(form.DataGridView6).Select(Function(r) CStr(r.Cells(0).Value)))
            Click(form.save_settings_2)
            Assert.Contains("jpg", Global.MyChecksums.My.MySettings.Default.ext_array)
            ' Processing then stores cover.jpg's md5 for show1, and the folder's md5 total becomes
            ' 2: t1.flac and cover.jpg.
            Click(form.ext_process)
        End Using
        Dim stored = New checksums_for_folderTableAdapter().GetData("show1").Rows.Cast(Of DataRow)()
        Assert.Equal(Md5Of(Path.Combine(show, "cover.jpg")), stored.Single(Function(r) r.Item("filename") = "cover.jpg").Item("checksum"))
        Assert.Equal(2, New foldersTableAdapter().GetDataForFolderName("show1").Rows(0).Item("md5tot"))
        CloseForms()
    End Sub
End Class
