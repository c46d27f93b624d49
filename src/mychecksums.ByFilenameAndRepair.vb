' Part of the main form that scans a folder's checksum and info files into the summary grid
' DataGridView3, loads one folder's checksums into the database, and jumps to the database view.
' It also verifies and repairs the two SQL Server Compact databases, turns dropped items into
' ListBox2 entries, and reports byte-order marks of stored info files. Errors are gathered per
' folder into one "; "-joined string through add_to_err_list. That string goes into a grid cell or
' raises an error count. Each folder's date cut-off uses a pair of sentinels, now minus and plus
' 100 years, and the lower one picks which bound becomes the ceiling. Work loops stop when a
' cancel button's Text reads "Canceled", so the button text serves as the cancel flag.
Partial Public Class mychecksums
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The button text doubles as a cancel flag: it reads "canceling" while the dialog is open,
    ''' becomes "Canceled" on Yes and is disabled so it can't be clicked again until
    ''' initial_cancl_advanced re-enables it; No restores "Cancel" and the run goes on.
    ''' </summary>
    Private Sub cancl_advanced_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cancl_advanced.Click
        cancl_advanced.Text = "canceling"
        Dim tmp As Long = MsgBox("confirm cancel", MsgBoxStyle.YesNo)
        If tmp = MsgBoxResult.Yes Then
            cancl_advanced.Text = "Canceled"
            cancl_advanced.Enabled = False
        Else
            cancl_advanced.Text = "Cancel"
        End If
    End Sub
    ''' <summary>
    ''' Call before a long run: arms the cancel button and locks DataGridView5 and GroupBox3 so the
    ''' user can't start other work; DoEvents repaints the changed controls at once, since the run
    ''' that follows keeps the UI thread busy.
    ''' </summary>
    Sub initial_cancl_advanced()
        cancl_advanced.Text = "Cancel"
        cancl_advanced.Enabled = True
        DataGridView5.Enabled = False
        GroupBox3.Enabled = False
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Counterpart of initial_cancl_advanced, called after the run: disarms cancel and unlocks the
    ''' grid and group box.
    ''' </summary>
    Sub clear_cancl_advanced()
        cancl_advanced.Text = "Cancel"
        cancl_advanced.Enabled = False
        DataGridView5.Enabled = True
        GroupBox3.Enabled = True
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Builds one DataGridView3 row per checksum group found directly in fld and adds one to cnt
    ''' per row. Matching files are grouped by their name without extension, and each group's
    ''' counters are filled by load_grid_add_folder_file. A group's row is written when the next
    ''' group starts and once more after the loop for the last group. err_cnt rises by at most one
    ''' per call.
    ''' </summary>
    Sub load_grid_add_by_file(ByVal fld, ByRef cnt, ByRef err_cnt, ByVal mode)
        Dim fn_strip_prefix = strip_fld_root(fld)
        ' The folder is skipped when its name, after strip_fld_root, is exactly one of these two
        ' system folder names.
        If fn_strip_prefix = "System Volume Information" Or fn_strip_prefix = "$RECYCLE.BIN" Then
            Exit Sub
        End If
        Dim file_cnt As Long = 0
        ' Kept per folder so the sentinel test later can rebuild the exact bottom value from it;
        ' it is renewed together with both sentinels at each folder switch.
        Dim cur_timestamp As DateTime = Now
        ' A bottom of now minus 100 years means no update info was seen for the folder; the
        ' ceiling is now plus 100 years.
        Dim min_last_mod_date As DateTime = cur_timestamp.AddYears(-100)
        Dim max_last_mod_date As DateTime = cur_timestamp.AddYears(100)
        Dim last_ffp_tbl As Long = 0
        Dim last_md5_tbl As Long = 0
        Dim last_info_tbl As Long = 0
        ' These tables are sized once and reused for every folder; only the last_* counters are
        ' reset at a switch, so slots past the current counts hold entries from earlier folders.
        Dim ffp_tbl(max_cs) As String
        Dim md5_tbl(max_cs) As String
        Dim ffp_fn_tbl(max_cs) As String
        Dim md5_fn_tbl(max_cs) As String
        Dim ffp_gen_tbl(max_cs) As Long
        Dim md5_gen_tbl(max_cs) As Long
        Dim info_tbl(max_info) As String 'store mychecksums info file names with folders
        Dim msg As String = ""
        Dim i3 As Long = 0
        Dim i4 As Long = 0
        Dim j4 As Long = 0
        Dim dbrs_cur_ff As Long = 0
        Dim cnt_ff_in_folder As Long = 0
        Dim tad As New MyChecksumsDataSet1TableAdapters.foldersTableAdapter 'folders table
        Dim ta As New MyChecksumsDataSet1TableAdapters.checksumsTableAdapter
        Dim tai As New MyChecksumsInfoDataSet1TableAdapters.InfoTableAdapter
        Dim fld_id As Long = 0
        Dim fld_computer As String = ""
        Dim fld_user As String = ""
        Dim gen_txt As String = ""
        Dim mycs_gen As Long = 0
        Dim mycs_gen_match As Long = 0
        Dim cur_folder As String = ""
        Dim drs_folders_tmp As DataTable

        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0
        ' One step per file in fld, matching the increment at the top of each loop pass; files of
        ' any extension count toward it.
        ProgressBar1.Maximum = My.Computer.FileSystem.GetFiles(fld).Count
        initial_cncl()
        Try
            ' The case-insensitive sort places all files of one group next to each other, which
            ' the switch test below depends on. Example: a.ffp, A.md5 and b.ffp give group a (two
            ' files) and then group b.
            For Each sFile In My.Computer.FileSystem.GetFiles(fld).OrderBy(Function(f) f, StringComparer.OrdinalIgnoreCase)
                ' A cancel stops the scan at once; the group in progress is still written by the
                ' flush after the loop.
                If cncl.Text = "Canceled" Then Exit For
                Try
                    ProgressBar1.Value += 1
                    Application.DoEvents()
                    ' Names with no dot, or ending in a dot, get no extension and are passed over.
                    Dim dot_loc As Long = InStrRev(sFile, ".")
                    If dot_loc > 0 And dot_loc < Len(sFile) Then
                        Dim fle_ext As String = LCase(Mid(sFile, dot_loc + 1, Len(sFile) - dot_loc))

                        ' The group key is the full path minus extension, with every occurrence of
                        ' mc_suffix less its ".txt" removed, so a generated info file is grouped
                        ' with the checksum files it belongs to; e.g. C:\d\pics.ffp gives
                        ' C:\d\pics.
                        Dim fld_full_name As String = Replace(Mid(sFile, 1, dot_loc - 1), Replace(mc_suffix, ".txt", ""), "")
                        'fld_full_name has the fullly qualified folder with volume                 
                        Select Case fle_ext
                            Case "ffp", "md5", "st5", "txt"
                                'typical file found - send on to processing
                                If cur_folder <> fld_full_name Then

                                    ' A folder whose files gave no ffp or md5 checksum gets no row.
                                    If last_ffp_tbl > 0 Or last_md5_tbl > 0 Then 'finish writing out last saved folder processed
                                        Dim ffptot_tmp As String = ""
                                        Dim infotot_tmp As String = ""
                                        Dim add_date_tmp As String = ""
                                        Dim volume_tmp As String = ""
                                        Dim md5tot_tmp As String = ""
                                        Dim gen_ck_tmp As Long = 0
                                        ' A folder row that can't be read is noted in msg,
                                        ' and the folder still gets its grid row.
                                        Try
                                            ' The folders table is looked up by the name without
                                            ' its root, which matches the grid's second column.
                                            drs_folders_tmp = tad.GetDataForFolderName(strip_fld_root(cur_folder))
                                            If drs_folders_tmp.Rows.Count > 0 Then
                                                ' Folder row columns: 2 add_date, 3 generated, 4 md5tot, 5
                                                ' ffptot, 6 infotot, 7 volume. A missing row
                                                ' leaves these blank.
                                                add_date_tmp = Format(CDate(drs_folders_tmp.Rows(0).Item(2).ToString), date_fmt_combo.Text)
                                                infotot_tmp = drs_folders_tmp.Rows(0).Item(6).ToString
                                                ffptot_tmp = drs_folders_tmp.Rows(0).Item(5).ToString
                                                md5tot_tmp = drs_folders_tmp.Rows(0).Item(4).ToString
                                                volume_tmp = drs_folders_tmp.Rows(0).Item(7).ToString
                                                If drs_folders_tmp.Rows(0).Item(3).ToString = "True" Then
                                                    ' Assigning True to a Long stores -1, which
                                                    ' the grid cell gets back as a Boolean.
                                                    gen_ck_tmp = True
                                                End If
                                            End If
                                        Catch ex As Exception
                                            add_to_err_list(msg, "error: " & ex.Message)
                                        End Try
                                        'We need a ceiling and a bottom, not just a bottom.                                
                                        Dim ceiling As DateTime
                                        ' With no update info seen, the bottom is still the
                                        ' sentinel, so the ceiling falls back to
                                        ' max_last_mod_date; otherwise the bottom itself is shown.
                                        ' Example: an update file written at 10:00 gives 10:00
                                        ' whatever gen files exist.
                                        If min_last_mod_date = cur_timestamp.AddYears(-100) Then
                                            ceiling = max_last_mod_date
                                        Else
                                            ceiling = min_last_mod_date 'min_last_mod_date is really the bottom, the ceiling is max_last_mod_date
                                        End If
                                        With DataGridView3.Rows
                                            ' Column order must match DataGridView3's columns:
                                            ' stripped name second and full path last. Format with
                                            ' "#" turns a zero count into an empty cell, and CBool
                                            ' turns any nonzero mycs_gen into True.
                                            .Add(True, strip_fld_root(cur_folder), Format(ceiling, date_fmt_combo.Text), Format(last_info_tbl, "#"), Format(file_cnt, "#"), Format(last_ffp_tbl, "#"), Format(last_md5_tbl, "#"), CBool(mycs_gen), add_date_tmp, infotot_tmp, ffptot_tmp, md5tot_tmp, CBool(gen_ck_tmp), volume_tmp, msg, cur_folder)
                                        End With
                                        cnt += 1
                                    End If
                                    cur_folder = fld_full_name
                                    last_ffp_tbl = 0
                                    last_md5_tbl = 0
                                    last_info_tbl = 0
                                    mycs_gen = 0
                                    mycs_gen_match = 0
                                    file_cnt = 0

                                    ' The timestamp is renewed before the sentinels so the
                                    ' sentinel test for the next group compares against the same
                                    ' base value.
                                    cur_timestamp = Now
                                    min_last_mod_date = cur_timestamp.AddYears(-100)
                                    max_last_mod_date = cur_timestamp.AddYears(100)
                                    msg = ""
                                End If

                                ' The per-group counters, date bounds and tables handed over here
                                ' are what the next flush reads into the grid row.
                                load_grid_add_folder_file(sFile, msg, cnt, fld, file_cnt, last_info_tbl, min_last_mod_date, last_ffp_tbl, last_md5_tbl, ffp_tbl, md5_tbl, ffp_fn_tbl, md5_fn_tbl, ffp_gen_tbl, md5_gen_tbl, info_tbl, mode, gen_txt, mycs_gen, mycs_gen_match, max_last_mod_date, 0)
                        End Select
                    End If
                Catch ex As Exception
                    add_to_err_list(msg, "error: " & ex.Message)
                End Try
            Next
            Try
                ' The loop only writes a group when a different one follows, so the last group is
                ' written here; this runs after a cancel too.
                If last_ffp_tbl > 0 Or last_md5_tbl > 0 Then
                    'finish writing out last saved folder processed
                    Dim ffptot_tmp As String = ""
                    Dim infotot_tmp As String = ""
                    Dim add_date_tmp As String = ""
                    Dim volume_tmp As String = ""
                    Dim md5tot_tmp As String = ""
                    Dim gen_ck_tmp As Long = 0
                    Try
                        drs_folders_tmp = tad.GetDataForFolderName(strip_fld_root(cur_folder))
                        If drs_folders_tmp.Rows.Count > 0 Then
                            add_date_tmp = Format(CDate(drs_folders_tmp.Rows(0).Item(2).ToString), date_fmt_combo.Text)
                            infotot_tmp = drs_folders_tmp.Rows(0).Item(6).ToString
                            ffptot_tmp = drs_folders_tmp.Rows(0).Item(5).ToString
                            md5tot_tmp = drs_folders_tmp.Rows(0).Item(4).ToString
                            volume_tmp = drs_folders_tmp.Rows(0).Item(7).ToString
                            If drs_folders_tmp.Rows(0).Item(3).ToString = "True" Then
                                gen_ck_tmp = True
                            End If
                        End If
                    Catch ex As Exception
                        add_to_err_list(msg, "error: " & ex.Message)
                    End Try
                    Dim ceiling As DateTime
                    If min_last_mod_date = cur_timestamp.AddYears(-100) Then
                        ceiling = max_last_mod_date
                    Else
                        ceiling = min_last_mod_date 'min_last_mod_date is really the bottom, the ceiling is max_last_mod_date
                    End If
                    With DataGridView3.Rows
                        .Add(True, strip_fld_root(cur_folder), Format(ceiling, date_fmt_combo.Text), Format(last_info_tbl, "#"), Format(file_cnt, "#"), Format(last_ffp_tbl, "#"), Format(last_md5_tbl, "#"), CBool(mycs_gen), add_date_tmp, infotot_tmp, ffptot_tmp, md5tot_tmp, CBool(gen_ck_tmp), volume_tmp, msg, cur_folder)
                    End With
                    cnt += 1
                    'end handle last folder
                End If
            Catch ex As Exception
                ' Unlike the messages above, this one names the folder, since it comes from the
                ' final flush.
                add_to_err_list(msg, "error on: " & cur_folder & " - " & ex.Message)
            End Try
        Catch ex As Exception
            add_to_err_list(msg, "error: " & ex.Message)
        End Try
        If cncl.Text = "Canceled" Then
        End If

        ' msg is cleared at each group switch, so this test sees only messages from the last group
        ' and from later failures.
        If msg > "" Then
            err_cnt = err_cnt + 1
        End If

        Application.DoEvents()

        ' Pairs with initial_cncl at the start; every exception above is caught, so this is always
        ' reached.
        clear_cncl()
    End Sub

    ''' <summary>
    ''' Loads the checksums of one group into the database and writes any error text to
    ''' DataGridView3 row grid3_row. It probes fld joined to each entry of by_fn_ext_tbl, counts
    ''' checksums with cnt_cs, and derives the date ceiling from the probed files' write times. The
    ''' probed names, counts and ceiling then go to load_db_for_folder.
    ''' </summary>
    Sub load_db_add_by_file(ByVal fld As String, ByRef cnt As Long, ByRef err_cnt As Long, ByVal grid3_row As Long)
        Dim crc As Long = 0
        Dim cur_timestamp As DateTime = Now
        Dim min_last_mod_date As DateTime = cur_timestamp.AddYears(-100)
        Dim max_last_mod_date As DateTime = cur_timestamp.AddYears(100)
        Dim last_ffp_tbl As Long = 0
        Dim last_md5_tbl As Long = 0
        Dim last_info_tbl As Long = 0
        Dim ffp_tbl(max_cs) As String
        Dim md5_tbl(max_cs) As String
        Dim ffp_fn_tbl(max_cs) As String
        Dim md5_fn_tbl(max_cs) As String
        Dim ffp_gen_tbl(max_cs) As Long
        Dim md5_gen_tbl(max_cs) As Long
        Dim info_tbl(max_info) As String 'store mychecksums info file names with folders
        Dim msg As String = ""
        Dim i3 As Long = 0
        Dim ff_cnt As Long = 0
        Dim cnt_records As Long = 0
        Dim dbrs_cur_ff As Long = 0
        Dim i4 As Long = 0
        Dim t5 As String
        Dim fle As String
        Dim cnt1 As Long
        Dim cnt3 As Long
        Dim tad As New MyChecksumsDataSet1TableAdapters.foldersTableAdapter 'folders table
        Dim ta As New MyChecksumsDataSet1TableAdapters.checksumsTableAdapter
        Dim tai As New MyChecksumsInfoDataSet1TableAdapters.InfoTableAdapter
        Dim fld_id As Long = 0
        Dim fld_computer As String = ""
        Dim fld_user As String = ""
        Dim gen_txt As String = ""
        Dim mycs_gen As Long = 0
        Dim mycs_gen_match As Long = 0
        Dim j4 As Long = 0
        ff_cnt = 0
        cnt_records = 0
        dbrs_cur_ff = 0
        i4 = 0
        Try
            ' Each candidate name is fld with one table entry appended; only entries 1 to
            ' max_by_fn_ext_tbl are probed, and absent files are ignored.
            For cnt1 = 1 To max_by_fn_ext_tbl
                fle = fld & by_fn_ext_tbl(cnt1)
                If My.Computer.FileSystem.FileExists(fle) Then
                    ' Fills the ffp and md5 tables and their counters from this file before it is
                    ' classified by date.
                    cnt_cs(fle, msg, last_ffp_tbl, last_md5_tbl, ffp_tbl, md5_tbl, ffp_fn_tbl, md5_fn_tbl, ffp_gen_tbl, md5_gen_tbl, "load_db")
                    cnt3 = InStrRev(fle, ".")

                    ' Lowercased text after the last dot; set_ext_type maps it to the "txt" or
                    ' "cs" kind tested below.
                    t5 = LCase(Mid(fle, cnt3 + 1, Len(fle) - cnt3))
                    Dim w1 As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(fle)
                    Select Case set_ext_type(t5)
                        Case "txt"
                            'save info files that may exist in this fld - later we'll check that date created on this info file and the date at which the data was refreshed are both after the most recent file new checksums were saved.
                            last_info_tbl = last_info_tbl + 1
                            ' Only 100 info file names are kept, in info_tbl(1) to info_tbl(100); later ones
                            ' are dropped with one message.
                            If last_info_tbl > max_info Then
                                add_to_err_list(msg, "too many info files encountered in processing")
                            Else
                                info_tbl(last_info_tbl) = strip_fld_root(fle)
                            End If

                            ' Gen files and update info files move different bounds: a gen file
                            ' can only lower the top, and an update info file can only raise the
                            ' bottom.
                            If is_mcs_gen_file(fle) = True Then
                                'This is a mychecksums_gen file where the folder has been checked. Therefore, get biggest date for which folder has just been checked.
                                If w1.LastWriteTime < max_last_mod_date Then
                                    max_last_mod_date = w1.LastWriteTime
                                End If
                            Else
                                'This is a mychecksums update info file - get the folder last date created - note a mychecksums_gen file does not update this (note the crc and the date created info from the file and load against that.
                                If w1.LastWriteTime > min_last_mod_date Then
                                    min_last_mod_date = w1.LastWriteTime 'save this for later checking as this gives us the min file date for files being checked
                                End If
                            End If
                        Case "cs"
                            ' Checksum lists raise the bottom like update info files do, so the
                            ' bottom ends as the latest write time of either kind.
                            If w1.LastWriteTime > min_last_mod_date Then
                                min_last_mod_date = w1.LastWriteTime 'save this for later checking as this gives us the min file date for files being checked
                            End If
                    End Select
                End If
            Next cnt1
        Catch ex As Exception
            ' One exception ends the probing of the remaining names; what was gathered so far is
            ' still loaded.
            add_to_err_list(msg, "error: " & ex.Message)
        End Try

        Dim fld_full_name As String = strip_fld_root(fld)

        ' Example: gen files written at 09:00 and 11:00 and nothing else give a ceiling of 09:00;
        ' add a checksum list written at 10:00 and the ceiling becomes 10:00.
        Dim ceiling As DateTime
        ' If no update info file or checksum list was found, the earliest gen-file time is used.
        ' If no file was found at all, the ceiling stays at now plus 100 years.
        If min_last_mod_date = cur_timestamp.AddYears(-100) Then
            ceiling = max_last_mod_date
        Else
            ceiling = min_last_mod_date 'min_last_mod_date is really the bottom, the ceiling is max_last_mod_date
        End If

        Try
            ' grid3_row tells load_db_for_folder which summary row this folder belongs to.
            load_db_for_folder(fld, msg, last_info_tbl, ceiling, last_ffp_tbl, last_md5_tbl, ffp_tbl, md5_tbl, ffp_fn_tbl, md5_fn_tbl, ffp_gen_tbl, md5_gen_tbl, info_tbl, gen_txt, mycs_gen, tad, ta, tai, grid3_row)
        Catch ex As Exception
            add_to_err_list(msg, "error: " & ex.Message)
        End Try
        ' The message cell is only written when there is text, so a clean run leaves any earlier
        ' message in place.
        If msg > "" Then
            DataGridView3.Rows(grid3_row).Cells(dgv3_col_msg).Value = msg
        End If

        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Reports, to debug output only, the byte-order mark of each stored info file whose third
    ''' column evaluates to 1; nothing in the database is changed.
    ''' </summary>
    Private Sub test_utf_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles test_utf.Click
        Dim ta As New MyChecksumsInfoDataSet1TableAdapters.InfoTableAdapter
        Dim tab As New MyChecksumsDataSet1TableAdapters.foldersTableAdapter
        Dim drs2 As DataTable
        Dim fh() As Byte
        Dim tmp As String = ""
        Try
            Dim drs As DataTable = ta.GetData
            If drs.Rows.Count > 0 Then
                For cnt = 0 To drs.Rows.Count - 1
                    If Val(drs.Rows(cnt).Item(2).ToString) = 1 Then
                        fh = drs.Rows(cnt).Item(3)
                        tmp = ""

                        ' The checks run in order and a later match replaces an earlier label;
                        ' buffers too short for the checks go to the else branch.
                        If fh.Length > 4 Then 'read first 4 chars off front
                            If fh(0) = &HFE And fh(1) = &HFF Then
                                tmp = "utf16be"
                            End If
                            If fh(1) = &HFE And fh(0) = &HFF Then
                                tmp = "utf16le"
                            End If

                            If fh(0) = &H0 And fh(1) = &H0 And fh(2) = &HFE And fh(3) = &HFF Then
                                tmp = "utf32be"
                            End If
                            ' A buffer starting FF FE 00 00 first matches the two-byte UTF-16 LE
                            ' test and is then relabelled utf32le here.
                            If fh(3) = &H0 And fh(2) = &H0 And fh(1) = &HFE And fh(0) = &HFF Then
                                tmp = "utf32le"
                            End If

                            If fh(0) = &HEF And fh(1) = &HBB And fh(2) = &HBF Then
                                tmp = "utf8___"
                            End If
                            If tmp > "" Then
                                ' Column 0 of the info row is used as the folder ID; when no
                                ' folder row comes back, "???" stands in for the folder name.
                                drs2 = tab.GetDataForID(Val(drs.Rows(cnt).Item(0).ToString))
                                If drs2.Rows.Count > 0 Then
                                    Debug.Print(tmp & ": " & drs.Rows(cnt).Item(1).ToString & " - " & drs2.Rows(0).Item(0).ToString)
                                Else
                                    Debug.Print(tmp & ": " & drs.Rows(cnt).Item(1).ToString & " - ???")
                                End If
                            End If
                        Else
                            drs2 = tab.GetDataForID(Val(drs.Rows(cnt).Item(0).ToString))
                            If drs2.Rows.Count > 0 Then
                                Debug.Print("Less than 4: " & drs.Rows(cnt).Item(1).ToString & " - " & drs2.Rows(0).Item(0).ToString)
                            Else
                                Debug.Print("Less than 4: " & drs.Rows(cnt).Item(1).ToString & " - ???")
                            End If
                        End If

                    End If
                Next cnt
            End If
        Catch ex As Exception
            MsgBox("error reading mychecksum info file database: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Serves both jump menu items: takes a folder name from the current row of the grid on the
    ''' visible tab and opens the database view at that name; other tabs and empty grids do nothing.
    ''' </summary>
    Private Sub JumpToViewDBToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles JumpToViewDBToolStripMenuItem.Click, JumpToViewDBUsingFoldernameOfCurrentRowToolStripMenuItem.Click
        Select Case TabControl1.SelectedTab.Name
            Case TabPage1.Name
                If DataGridView1.Rows.Count > 0 Then
                    ' Column 7 of DataGridView1 and column 1 of DataGridView3 must hold the folder
                    ' name in the form view_db_show reads from view_db_from.
                    view_db_from.Text = DataGridView1.CurrentRow.Cells(7).Value
                Else
                    Exit Sub
                End If
            Case TabPage3.Name
                If DataGridView3.Rows.Count > 0 Then
                    view_db_from.Text = DataGridView3.CurrentRow.Cells(1).Value
                Else
                    Exit Sub
                End If
            Case Else
                Exit Sub
        End Select
        TabControl1.SelectedTab = TabPage2
        Try
            ' Any failure while showing the view is ignored, leaving the user on TabPage2.
            view_db_show("ge")

            If DataGridView4.Rows.Count > 0 Then
                ' Scrolls back to the first row so the searched folder is visible at the top.
                DataGridView4.FirstDisplayedCell = DataGridView4.Rows(0).Cells(0)
            End If
            TabControl1.SelectedTab = TabPage2
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' The next and previous buttons reuse view_db_show with a different mode string, reading the
    ''' start point from view_db_from.
    ''' </summary>
    Private Sub view_db_nxt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles view_db_nxt.Click
        view_db_show("g")
    End Sub

    Private Sub view_db_prev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles view_db_prev.Click
        view_db_show("l")
    End Sub


    ''' <summary>
    ''' Verifies the main database and repairs it only after a second confirmation; Cancel at either
    ''' prompt leaves the file untouched.
    ''' </summary>
    Private Sub repair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles repair.Click
        If MsgBox("Confirm Repair Mychecksums db", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
        Else
            Me.Cursor = Cursors.WaitCursor
            Try
                ' Using disposes the engine even when Verify or Repair throws; the catch below
                ' then reports the failure.
                Using MCDBENGINE As New SqlServerCe.SqlCeEngine("Data Source = " & db_lb)
                    If Not MCDBENGINE.Verify Then
                        If MsgBox("Mychecksums db fails verify - ok to continue with repair", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                        Else
                            ' RecoverCorruptedRows keeps rows from damaged pages instead of
                            ' dropping them.
                            MCDBENGINE.Repair(Nothing, SqlServerCe.RepairOption.RecoverCorruptedRows)
                        End If
                    Else
                        MsgBox("Mychecksums db verifies ok so no need for repair")
                    End If
                End Using
            Catch ex As Exception
                MsgBox("Mychecksums db repair attempt failed" & vbCrLf & ex.Message)
            End Try
            ' Reached after success and after a caught failure, so the wait cursor never stays on.
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Same verify-then-confirm-then-repair sequence as repair_Click, applied to the info database
    ''' named by db_lb_info.
    ''' </summary>
    Private Sub repair_info_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles repair_info.Click
        If MsgBox("Confirm Repair Mychecksums Info db", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
        Else
            Me.Cursor = Cursors.WaitCursor
            Try
                Using info_ENGINE As New SqlServerCe.SqlCeEngine("Data Source = " & db_lb_info)
                    If Not info_ENGINE.Verify Then
                        If MsgBox("Mychecksums Info db fails verify - ok to continue with repair", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                        Else
                            info_ENGINE.Repair(Nothing, SqlServerCe.RepairOption.RecoverCorruptedRows)
                        End If
                    Else
                        MsgBox("Mychecksums Info db verifies ok so no need for repair")
                    End If
                End Using
            Catch ex As Exception
                MsgBox("Mychecksums Info db repair attempt failed" & vbCrLf & ex.Message)
            End Try
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Appends msg to err_list with "; " between entries. A message already found anywhere in the
    ''' list, even as part of a longer one, is dropped: "error: x" is skipped when the list holds
    ''' "error: xy".
    ''' </summary>
    Sub add_to_err_list(ByRef err_list As String, ByVal msg As String)
        If InStr(1, err_list, msg) > 0 Then
            Exit Sub
        End If
        If err_list > "" Then
            err_list = err_list & "; "
        End If
        err_list = err_list & msg
    End Sub

    ''' <summary>
    ''' Returns a Long: 0 for False and -1 for True, which still compares equal to True in callers.
    ''' </summary>
    Function is_mcs_gen_file(ByVal ff As String) As Long
        'Does last 16 chars of this file match mc_suffix
        is_mcs_gen_file = False
        If Len(ff) < 16 Then
            Exit Function
        End If
        ' Compares the last 16 characters, e.g. characters 5 to 20 of a 20-character path; names
        ' shorter than 16 return 0.
        If Mid(ff, Len(ff) - 15, 16) = mc_suffix Then
            is_mcs_gen_file = True
        End If
    End Function
    ''' <summary>
    ''' Whichever tab is entered, the user is sent back to the tab whose group box is disabled while
    ''' a run is in progress; if several are disabled, the last test wins, so TabPage2 beats
    ''' TabPage5 and TabPage3.
    ''' </summary>
    Private Sub TabPage1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage1.Enter, TabPage3.Enter, TabPage2.Enter, TabPage4.Enter, TabPage5.Enter
        If GroupBox1.Enabled = False Then
            TabControl1.SelectedTab = TabPage3
        End If
        If GroupBox3.Enabled = False Then
            TabControl1.SelectedTab = TabPage5
        End If
        If GroupBox6.Enabled = False Then
            TabControl1.SelectedTab = TabPage2
        End If
    End Sub

    Private Sub Timer_lb2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_lb2.Tick
        ' The timer is one-shot: it stops itself first, so a tick can't start while the drop table
        ' is being processed.
        Timer_lb2.Enabled = False
        Dim fs_fn As String = ""
        Dim info1 As String = ""
        Dim cnt1 As Long = 0
        Dim cnt As Long = 0
        Dim cnt_lb2_lb2_drop_table As Long
        Dim i As Long
        Dim last_file_error As String
        Dim fs_dir_exists As Boolean
        cnt_lb2_lb2_drop_table = ListBox2.Items.Count
        last_file_error = ""

        ' Entries 1 to last_lb2_drop_table are processed: folders have their files looked up and
        ' added, and other paths are filtered as single files; cnt1 counts the items added.
        For i = 1 To last_lb2_drop_table
            fs_fn = lb2_drop_table(i)
            fs_dir_exists = IO.Directory.Exists(fs_fn)
            If fs_dir_exists Then
                lookup_add_folder_files_to_listbox(fs_fn, cnt1, last_file_error)
            Else
                filter_listbox2_file(fs_fn, cnt1, last_file_error, "")
            End If
        Next i
        ' Sorting and duplicate removal run only when something was added, so duplicates from
        ' several drops are merged once.
        If cnt1 > 0 Then
            sort_listbox(ListBox2)
            remove_listbox_duplicates()
        End If
        ' Only the text left in last_file_error is shown, in a single dialog after all items are
        ' processed.
        If last_file_error > "" Then
            MsgBox(last_file_error)
        End If

        ' The table is emptied after processing, so the next drop starts from entry 1 and nothing
        ' is added twice.
        ReDim lb2_drop_table(0)
        last_lb2_drop_table = 0

    End Sub
End Class
