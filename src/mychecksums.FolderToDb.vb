' Scans the files of one music folder and records their checksums and info text files in the
' database. load_grid_add_folder_file is called once per found file, and a mode string decides
' what it does: count audio files and track dates, run an external hash tool and append its output
' to gen_txt, collect text files into info_tbl and the ffp and md5 tables through cnt_cs, or list
' info files in the view_info_file grid. load_db_for_folder then reads those 1-based tables and
' inserts or updates the folder row, its checksum rows and its info files, which it stores in
' numbered 7000-byte pieces. It also copies the resulting counts into the DataGridView3 row given
' by grid3_row. Both methods share the form-level totals and the discard cell of DataGridView3,
' whose ";path;" entries mark files already handled. Most errors are appended to err_list through
' add_to_err_list instead of being thrown.
Partial Public Class mychecksums
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Marker looked for in info file names: a name containing it is treated as an older copy, and
    ''' the text before the marker is taken as the current file's name.
    ''' </summary>
    Private Const oldver As String = "_oldver"

    ''' <summary>
    ''' Handles one found file. Its counters, dates and tables are ByRef, so they accumulate across
    ''' the calls for one folder, and load_db_for_folder later reads them. For each file type, a
    ''' mode not named in that type's branch does nothing.
    ''' </summary>
    Public Sub load_grid_add_folder_file(ByVal foundfile As String, ByRef err_list As String, ByRef cnt As Long, ByVal fld As String, ByRef file_cnt As Long, ByRef last_info_tbl As Long, ByRef last_date As Date, ByRef last_ffp_tbl As Long, ByRef last_md5_tbl As Long,
                                         ByRef ffp_tbl() As String, ByRef md5_tbl() As String, ByRef ffp_fn_tbl() As String, ByRef md5_fn_tbl() As String, ByRef ffp_gen_tbl() As Long, ByRef md5_gen_tbl() As Long, ByRef info_tbl() As String, ByVal mode As String,
                                         ByRef gen_txt As String, ByRef mycs_gen As Long, ByRef mycs_gen_match As Long, ByRef last_date_alt As Date, ByVal grid3_row As Long)
        Dim info_match As Long = 0
        Dim file_sfx As String = ""
        Dim file_type As String = ""
        Dim short_fld As String
        Dim dir_info As IO.FileInfo
        Dim short_file As String
        Dim period_pos As Long
        Dim last_mod_date As String
        Dim ffp_output As String = ""
        Dim ffp_error As String = ""


        ' Lets the form repaint and handle input between files, because the scan runs inside the
        ' form's own event handling.
        Application.DoEvents()
        ' -1 is Visual Basic's True and is used as the flag value throughout. mycs_gen marks that
        ' the folder holds a generated file. mycs_gen_match also requires that file's
        ' root-stripped path to equal the folder's root-stripped path plus mc_suffix.
        If is_mcs_gen_file(foundfile) = -1 Then
            mycs_gen = -1
            If strip_fld_root(fld) & mc_suffix = strip_fld_root(foundfile) Then mycs_gen_match = -1
        End If
        ' The extension is whatever follows the last period in the full path, lowercased:
        ' "D:\m\t01.FLAC" gives "flac". With no period, InStrRev returns 0 and the whole path
        ' becomes the suffix.
        period_pos = InStrRev(foundfile, ".")
        file_sfx = LCase(Mid(foundfile, period_pos + 1, Len(foundfile) - period_pos))
        ' set_ext_type gives the type names tested below ("flac", "wav", "shn", "txt", "cs"). Any
        ' other value falls into the final Case Else.
        file_type = set_ext_type(file_sfx)
        ' short_file is the path relative to fld. Len(fld)+2 skips fld and its separator, so fld
        ' "C:\m" and "C:\m\a.flac" give "a.flac"; Mid clips the over-long length. A file outside
        ' fld falls back to strip_fld_root.
        If fld = Mid(foundfile, 1, Len(fld)) Then
            short_file = Mid(foundfile, Len(fld) + 2, Len(foundfile) - Len(fld) + 1)
        Else
            short_file = strip_fld_root(foundfile)
        End If
        ' Outside the by-file modes, a name starting with a dash (after leading spaces) adds a
        ' note to err_list, but processing of the file goes on.
        Select Case mode
            Case "load_grid_by_file", "load_db_by_file"
            Case Else
                If Mid(LTrim(short_file), 1, 1) = "-" Then add_to_err_list(err_list, "has file that begins with dash - cannot generate checksums")
        End Select
        Select Case file_type
            Case "flac", "wav", "shn"
                Select Case mode
                    ' Shows progress on the form labels; gen_cs also shows the file name.
                    Case "load_grid", "load_db" : label_fld.Text = fld
                    Case "gen_cs"
                        label_fld.Text = fld
                        label_file.Text = short_file
                    Case "load_info_file"
                End Select
                Select Case mode
                    ' Only load_grid and load_db count audio files, and they keep the newest write
                    ' time in last_date.
                    Case "load_grid", "load_db"
                        file_cnt += 1
                        dir_info = My.Computer.FileSystem.GetFileInfo(foundfile)
                        If dir_info.LastWriteTime > last_date Then last_date = dir_info.LastWriteTime
                    Case "gen_cs"
                        file_cnt += 1
                        ' gen_cs runs an external tool with fld as the working directory and the
                        ' quoted relative path as its argument. The tool's standard output is
                        ' appended to gen_txt, which collects the checksum text for the folder.
                        Select Case file_type
                            Case "flac"
                                ' The dash is tested again here because the earlier check only
                                ' adds a note; this one keeps metaflac from being run on the file.
                                If Mid(LTrim(short_file), 1, 1) = "-" Then
                                    add_to_err_list(err_list, "failed on ffp as file cannot begin with a dash: " & foundfile)
                                Else
                                    Try
                                        Dim Proc_Info_ffp As New Process
                                        Proc_Info_ffp.StartInfo.CreateNoWindow = True
                                        Proc_Info_ffp.StartInfo.RedirectStandardInput = True
                                        Proc_Info_ffp.StartInfo.UseShellExecute = False
                                        Proc_Info_ffp.StartInfo.RedirectStandardOutput = True
                                        Proc_Info_ffp.StartInfo.RedirectStandardError = True
                                        Proc_Info_ffp.StartInfo.FileName = work_folder & "\metaflac.exe"
                                        Proc_Info_ffp.StartInfo.WorkingDirectory = fld
                                        ' --with-filename makes each output line carry the file
                                        ' name beside its md5 sum.
                                        Proc_Info_ffp.StartInfo.Arguments = """" & Mid(foundfile, Len(fld) + 2, Len(foundfile) - Len(fld) + 1) & """ --show-md5sum --with-filename"
                                        Proc_Info_ffp.Start()
                                        ffp_error = Proc_Info_ffp.StandardError.ReadToEnd()
                                        ffp_output = Proc_Info_ffp.StandardOutput.ReadToEnd()
                                        Proc_Info_ffp.WaitForExit()
                                        Proc_Info_ffp.Close()
                                        ' For metaflac, any text on standard error counts as a
                                        ' failure. The shntool branch below checks the exit code
                                        ' instead.
                                        If ffp_error > "" Then add_to_err_list(err_list, "failed on ffp: " & foundfile & "==" & ffp_error)
                                        gen_txt = gen_txt & ffp_output
                                        ' tot_ffp counts runs even when standard error held text;
                                        ' only an exception skips the count.
                                        tot_ffp = tot_ffp + 1
                                    Catch ex As Exception
                                        add_to_err_list(err_list, "error on file: " & foundfile & " - " & ex.Message)
                                    End Try
                                End If
                            ' This branch has no Try, so a failure to start shntool or read its
                            ' streams leaves this method as an exception for the caller.
                            Case "shn", "wav"
                                Dim Proc_Info_st5 As New Process
                                Proc_Info_st5.StartInfo.CreateNoWindow = True
                                Proc_Info_st5.StartInfo.RedirectStandardInput = True
                                Proc_Info_st5.StartInfo.UseShellExecute = False
                                Proc_Info_st5.StartInfo.RedirectStandardOutput = True
                                Proc_Info_st5.StartInfo.RedirectStandardError = True
                                Proc_Info_st5.StartInfo.FileName = work_folder & "\shntool.exe"
                                Proc_Info_st5.StartInfo.WorkingDirectory = fld
                                Proc_Info_st5.StartInfo.Arguments = "hash """ & Mid(foundfile, Len(fld) + 2, Len(foundfile) - Len(fld) + 1) & """"
                                Proc_Info_st5.Start()
                                ffp_output = Proc_Info_st5.StandardOutput.ReadToEnd()
                                ffp_error = Proc_Info_st5.StandardError.ReadToEnd()
                                Proc_Info_st5.WaitForExit()
                                ' shntool shows its progress on stderr, so only its exit code
                                ' tells a failure.
                                If Proc_Info_st5.ExitCode <> 0 Then add_to_err_list(err_list, "failed on st5: " & foundfile & "==" & ffp_error)
                                Proc_Info_st5.Close()
                                gen_txt = gen_txt & ffp_output
                                ' tot_st5 is raised whatever the exit code was.
                                tot_st5 = tot_st5 + 1
                        End Select
                        Application.DoEvents()
                End Select
            Case "txt"
                Select Case mode
                    Case "load_grid", "load_db", "load_grid_by_file", "load_db_by_file"
                        ' The counter is raised before the bound check, so after an overflow
                        ' last_info_tbl can exceed max_info. load_db_for_folder bounds its loop by
                        ' UBound(info_tbl), so entries past the array are not read. Index 0 is
                        ' never filled; the first file goes to index 1.
                        last_info_tbl += 1
                        If last_info_tbl > max_info Then
                            add_to_err_list(err_list, "too many info files encountered in processing")
                        Else
                            If fld = Mid(foundfile, 1, Len(fld)) Then
                                ' Stored relative to fld, this time with the exact length: fld
                                ' "C:\m" and "C:\m\i.txt" give "i.txt". load_db_for_folder
                                ' rebuilds the full path from these entries.
                                info_tbl(last_info_tbl) = Mid(foundfile, Len(fld) + 2, Len(foundfile) - Len(fld) - 1)
                            Else
                                info_tbl(last_info_tbl) = strip_fld_root(foundfile)
                            End If
                            ' The file also goes to cnt_cs together with the ffp and md5 tables
                            ' and their counters. All of them are passed by reference, so whatever
                            ' cnt_cs adds carries over to later calls and to load_db_for_folder.
                            cnt_cs(foundfile, err_list, last_ffp_tbl, last_md5_tbl, ffp_tbl, md5_tbl, ffp_fn_tbl, md5_fn_tbl, ffp_gen_tbl, md5_gen_tbl, mode)
                            Select Case mode
                                Case "load_grid_by_file", "load_db_by_file"
                                    ' In the by-file modes, the generated file's date lowers
                                    ' last_date_alt to the oldest date seen. Other text files
                                    ' raise last_date to the newest.
                                    dir_info = My.Computer.FileSystem.GetFileInfo(foundfile)
                                    If is_mcs_gen_file(foundfile) = -1 Then
                                        If dir_info.LastWriteTime < last_date_alt Then last_date_alt = dir_info.LastWriteTime
                                    Else
                                        If dir_info.LastWriteTime > last_date Then last_date = dir_info.LastWriteTime
                                    End If
                            End Select
                        End If
                    Case "load_info_file"
                        ' The discard cell holds full paths, each wrapped in ";", so the list must start
                        ' and end with ";" for a match. -1 and 0 stand for checked and unchecked.
                        If InStr(DataGridView3.Rows(view_info_file.save_row).Cells(dgv3_col_discard).Value, ";" & foundfile & ";") > 0 Then
                            info_match = -1
                        Else
                            info_match = 0
                        End If
                        If fld = Mid(foundfile, 1, Len(fld)) Then
                            short_fld = Mid(foundfile, Len(fld) + 2, Len(foundfile) - Len(fld) - 1)
                        Else
                            short_fld = strip_fld_root(foundfile)
                        End If

                        dir_info = My.Computer.FileSystem.GetFileInfo(foundfile)
                        last_mod_date = Format(dir_info.LastWriteTime, date_fmt_combo.Text)
                        ' Adds one row per text file: checkbox, relative name, full path and
                        ' formatted write time. CBool turns -1 into True and 0 into False for the
                        ' checkbox.
                        view_info_file.DataGridView1.Rows.Add(CBool(info_match), short_fld, foundfile, last_mod_date)
                End Select
            Case "cs"
                Select Case mode
                    Case "load_grid", "load_db"
                        ' In the folder modes, checksum files are only passed to cnt_cs. The
                        ' by-file modes also count the file and raise last_date.
                        cnt_cs(foundfile, err_list, last_ffp_tbl, last_md5_tbl, ffp_tbl, md5_tbl, ffp_fn_tbl, md5_fn_tbl, ffp_gen_tbl, md5_gen_tbl, mode)

                    Case "load_grid_by_file", "load_db_by_file"
                        file_cnt += 1
                        dir_info = My.Computer.FileSystem.GetFileInfo(foundfile)
                        If dir_info.LastWriteTime > last_date Then last_date = dir_info.LastWriteTime
                        cnt_cs(foundfile, err_list, last_ffp_tbl, last_md5_tbl, ffp_tbl, md5_tbl, ffp_fn_tbl, md5_fn_tbl, ffp_gen_tbl, md5_gen_tbl, mode)
                End Select

            ' Any other file type, in every mode, can only lower last_date_alt toward the oldest
            ' write time seen.
            Case Else
                dir_info = My.Computer.FileSystem.GetFileInfo(foundfile)
                If dir_info.LastWriteTime < last_date_alt Then last_date_alt = dir_info.LastWriteTime
        End Select
    End Sub

    ''' <summary>
    ''' Writes one folder's results to the database. It expects the tables filled by
    ''' load_grid_add_folder_file for this folder, with 1-based indices up to last_md5_tbl,
    ''' last_ffp_tbl and last_info_tbl, and updates the DataGridView3 row at grid3_row to match.
    ''' </summary>
    Public Sub load_db_for_folder(ByVal fld As String, ByRef err_list As String, ByRef last_info_tbl As Long, ByRef post_date As Date, ByRef last_ffp_tbl As Long, ByRef last_md5_tbl As Long,
                                  ByRef ffp_tbl() As String, ByRef md5_tbl() As String, ByRef ffp_fn_tbl() As String, ByRef md5_fn_tbl() As String, ByRef ffp_gen_tbl() As Long, ByRef md5_gen_tbl() As Long, ByRef info_tbl() As String,
                                  ByRef gen_txt As String, ByRef mycs_gen As Long, ByRef foldersTableAdapter1 As MyChecksumsDataSet1TableAdapters.foldersTableAdapter, ByRef checksumsTableAdapter1 As MyChecksumsDataSet1TableAdapters.checksumsTableAdapter,
                                  ByRef InfoTableAdapter1 As MyChecksumsInfoDataSet1TableAdapters.InfoTableAdapter, ByVal grid3_row As Long)
        Dim t_file_size As Long
        Dim dir_info As IO.FileInfo
        Dim j As Long
        Dim m_file_mod_date As Date
        Dim m_folders As DataTable
        Dim m_files As DataTable
        Dim update_folder_only As Long
        Dim update_file As Long
        Dim force_file_update As Long = 0
        Dim appndd_to_ffp As Long = 0
        Dim appndd_to_md5 As Long = 0
        Dim info_existed As Long
        Dim info_replaced As Long
        Dim insert_info As Integer
        Dim info_tbl_only_genfn As Long
        Dim change_in_files As Long
        Dim old_total_files As Long
        Dim mcs_committed As Long
        Dim pos As Integer
        Dim ver_pos As Long
        Dim bt_to_go As Long
        Dim bt_this_time As Long
        Dim bt_tbl() As Byte
        Dim new_ver_scan_date As Date
        Dim got_new_lines As String
        Dim volume_pk As String = ""
        Dim full_file As String
        Dim m_fn_without_ver As String
        Dim fldname_with_no_root As String

        mcs_committed = 0
        old_total_files = 0
        change_in_files = 0
        update_file = 0
        update_folder_only = 0
        new_ver_scan_date = Now
        info_existed = 0
        info_replaced = 0
        info_tbl_only_genfn = 0
        got_new_lines = ""
        insert_info = -1

        ' get_volume returns the volume key and fills got_new_lines by reference. Both values are
        ' stored with the folder row.
        volume_pk = get_volume(fld, got_new_lines)
        ' This root-stripped name is the folder name used by every folder query below.
        fldname_with_no_root = strip_fld_root(fld)
        pos = 1
        ' Counts the ";" characters in the already-handled list in Cells(dgv3_col_discard).
        Do While pos <> 0 'see if update has already been made to this folder - would expect no immediate update here but may be changes within files during the update
            pos = InStr(pos, DataGridView3.Rows(grid3_row).Cells(dgv3_col_discard).Value, ";")
            If pos > 0 Then
                update_folder_only += 1
                pos += 1
            End If
        Loop

        ' Every listed path is wrapped in its own pair of ";", so halving the count gives the
        ' number of entries: ";a;;b;" has four and gives 2. Those already handled files are
        ' subtracted from the info count that gets inserted.
        update_folder_only = update_folder_only / 2
        Try
            ' The insert is tried first. If it throws, the folder is handled as existing:
            ' force_file_update turns on the compare, replace and update steps below.
            foldersTableAdapter1.InsertQuery(fldname_with_no_root, post_date, mycs_gen, last_md5_tbl, last_ffp_tbl, last_info_tbl - update_folder_only, volume_pk, new_ver_scan_date, got_new_lines)

            tot_folders = tot_folders + 1
            ' Cells 8 to 13 show the posted date, the info, ffp and md5 counts, the generated-file
            ' flag and the volume key.
            DataGridView3.Rows(grid3_row).Cells(8).Value = Format(post_date, date_fmt_combo.Text)
            DataGridView3.Rows(grid3_row).Cells(9).Value = Format(last_info_tbl - update_folder_only, "#")
            DataGridView3.Rows(grid3_row).Cells(10).Value = Format(last_ffp_tbl, "#")
            DataGridView3.Rows(grid3_row).Cells(11).Value = Format(last_md5_tbl, "#")
            DataGridView3.Rows(grid3_row).Cells(12).Value = CBool(mycs_gen)
            DataGridView3.Rows(grid3_row).Cells(13).Value = volume_pk
            Application.DoEvents()
        Catch ex As Exception
            force_file_update = -1
        End Try

        Try
            ' Reads the folder row back whether the insert worked or not. If no row is found,
            ' nothing more is written.
            m_folders = foldersTableAdapter1.GetDataForFolderName(fldname_with_no_root)
            Application.DoEvents()
            If m_folders.Rows.Count > 0 Then
                ' Column 1 of the folder row goes into every checksum and info query below to tie
                ' those rows to this folder. A non-numeric value throws and is reported by the
                ' outer Catch.
                t_file_size = m_folders.Rows(0).Item(1).ToString
                ' md5 entries are stored with type "m" and ffp entries with "f". mcs_committed
                ' records that at least one entry came from a generated file.
                For j = 1 To last_md5_tbl
                    If md5_gen_tbl(j) = -1 Then mcs_committed = -1
                    Try
                        change_in_files = 0
                        checksumsTableAdapter1.InsertQuery(md5_tbl(j), md5_fn_tbl(j), "m", t_file_size, md5_gen_tbl(j))
                        tot_checksums = tot_checksums + 1
                        appndd_to_md5 += 1
                        Application.DoEvents()
                    Catch ex As Exception
                        change_in_files = -1
                    End Try
                    ' Only on an existing folder, when the insert for an entry from a generated
                    ' file failed, are its stored name and flag updated instead.
                    If md5_gen_tbl(j) = -1 And force_file_update = -1 And change_in_files = -1 Then
                        Try
                            checksumsTableAdapter1.UpdatefilenamegenQuery(md5_fn_tbl(j), md5_gen_tbl(j), md5_tbl(j), t_file_size)
                            Application.DoEvents()
                        Catch ex As Exception
                            add_to_err_list(err_list, "checksum update failed: " & ex.Message)
                        End Try
                    End If
                Next
                For j = 1 To last_ffp_tbl
                    If ffp_gen_tbl(j) = -1 Then mcs_committed = -1
                    Try
                        change_in_files = 0
                        checksumsTableAdapter1.InsertQuery(ffp_tbl(j), ffp_fn_tbl(j), "f", t_file_size, ffp_gen_tbl(j))
                        tot_checksums = tot_checksums + 1
                        appndd_to_ffp += 1
                        Application.DoEvents()
                    Catch ex As Exception
                        change_in_files = -1
                    End Try
                    If ffp_gen_tbl(j) = -1 And force_file_update = -1 And change_in_files = -1 Then
                        Try
                            checksumsTableAdapter1.UpdatefilenamegenQuery(ffp_fn_tbl(j), ffp_gen_tbl(j), ffp_tbl(j), t_file_size)
                            Application.DoEvents()
                        Catch ex As Exception
                            add_to_err_list(err_list, "checksum update failed: " & ex.Message)
                        End Try
                    End If
                Next

                ' Math.Min keeps the loop inside info_tbl when more info files were found than it
                ' can hold.
                For j = 1 To Math.Min(last_info_tbl, UBound(info_tbl))
                    If load_by_filename.Checked Then
                        ' With load_by_filename checked, each entry is joined to the leading part
                        ' of fld that strip_fld_root removes.
                        full_file = Mid(fld, 1, Len(fld) - Len(strip_fld_root(fld))) & info_tbl(j)
                    Else
                        full_file = fld & IO.Path.DirectorySeparatorChar & info_tbl(j)
                        ' A generated file missing from the folder is read from
                        ' work_folder\generated_files instead, under the root-stripped folder name
                        ' plus mc_suffix.
                        If is_mcs_gen_file(info_tbl(j)) = -1 Then
                            If My.Computer.FileSystem.FileExists(full_file) Then
                            Else
                                full_file = work_folder & "\generated_files\" & strip_fld_root(fld) & mc_suffix
                            End If
                        End If
                    End If
                    ' Files already listed in Cells(dgv3_col_discard) are skipped.
                    If InStr(DataGridView3.Rows(grid3_row).Cells(dgv3_col_discard).Value, ";" & full_file & ";") > 0 Then
                    Else
                        dir_info = My.Computer.FileSystem.GetFileInfo(full_file)
                        m_file_mod_date = dir_info.LastWriteTime
                        info_tbl_only_genfn = 0
                        ' For an entry containing oldver whose base name is a generated file,
                        ' UpdateFilenameQuery gets the oldver name, the folder value and the base
                        ' name. If it succeeds, nothing is inserted for the entry. A failure is
                        ' ignored, and the entry then takes the normal insert path.
                        ver_pos = InStr(1, info_tbl(j), oldver)
                        If ver_pos > 0 Then 'this is an old info file, so need to treat the updated info file as new file
                            m_fn_without_ver = Mid(info_tbl(j), 1, ver_pos - 1)
                            If is_mcs_gen_file(m_fn_without_ver) Then
                                Try
                                    InfoTableAdapter1.UpdateFilenameQuery(info_tbl(j), t_file_size, m_fn_without_ver)
                                    info_tbl_only_genfn = -1
                                Catch ex As Exception
                                End Try
                            End If
                        End If
                        If info_tbl_only_genfn = 0 Then
                            info_existed = 0
                            info_replaced = 0
                            insert_info = -1
                            ' Only an existing folder can already hold the record. A stored copy
                            ' older than the file on disk is deleted so the file can be re-added:
                            ' stored 10:00:00 and file 10:00:30 give a DateDiff of -30. A copy
                            ' with no date is also deleted. An equal or newer copy sets
                            ' insert_info to 0, so the file is skipped. Lookup errors are ignored
                            ' and leave insert_info at -1.
                            If force_file_update = -1 Then
                                Try
                                    m_files = InfoTableAdapter1.GetDataByIdFilename(t_file_size, info_tbl(j))
                                    Application.DoEvents()
                                    If m_files.Rows.Count > 0 Then
                                        If m_files.Rows(0).Item(4).ToString > "" Then
                                            If DateDiff(DateInterval.Second, m_file_mod_date, m_files.Rows(0).Item(4)) < 0 Then
                                                InfoTableAdapter1.DeleteIdFilenameQuery(t_file_size, info_tbl(j)) 'record exists but is older than current file so deleting that and re-adding will add the current file
                                                info_existed = 1
                                                info_replaced = 1
                                            Else
                                                insert_info = 0      '0 means file info in DB is newer than the one being scanned
                                            End If
                                        Else
                                            InfoTableAdapter1.DeleteIdFilenameQuery(t_file_size, info_tbl(j))
                                            info_existed = 1
                                            info_replaced = 1
                                        End If
                                    End If
                                Catch ex As Exception
                                End Try
                            End If

                            If insert_info = -1 Then
                                Try 'This block checks for new or updated info files then inserts them
                                    ' The whole file is stored as numbered pieces of at most 7000
                                    ' bytes. A 15000-byte file gives pieces 1, 2 and 3 of 7000,
                                    ' 7000 and 1000 bytes. An empty file inserts no piece but is
                                    ' still counted below.
                                    bt_tbl = System.IO.File.ReadAllBytes(full_file) 'Filename or path to file, returns a byte array  
                                    bt_to_go = bt_tbl.Length() 'Size of file in bytes 


                                    Dim bt_starts_at As Long = 0
                                    Const bt_steps_of As Long = 7000
                                    Dim bt_counter As Long = 0
                                    Do While bt_to_go <> 0
                                        ' More than 6999 bytes left means a full step remains.
                                        If bt_to_go > bt_steps_of - 1 Then
                                            bt_this_time = bt_steps_of
                                        Else
                                            bt_this_time = bt_to_go
                                        End If
                                        ' A new array sized to this piece, so the last piece
                                        ' carries no padding.
                                        Dim arr(bt_this_time - 1) As Byte
                                        System.Array.Copy(bt_tbl, bt_starts_at, arr, 0, bt_this_time)
                                        bt_counter += 1
                                        Try
                                            InfoTableAdapter1.InsertQuery(t_file_size, info_tbl(j), bt_counter, arr, m_file_mod_date) 'add a record to the info table for the file
                                        Catch ex As Exception 'file already exists in database
                                            ' A failed piece marks the file as already present,
                                            ' and the remaining pieces are still tried.
                                            info_existed = 1
                                        End Try

                                        bt_to_go = bt_to_go - bt_this_time
                                        bt_starts_at = bt_starts_at + bt_this_time
                                        Application.DoEvents()
                                    Loop
                                    ' A new file adds 1 to both totals. A replaced file adds 0 to
                                    ' old_total_files, which is added to the stored count, but 1
                                    ' to tot_infos. A file whose pieces failed adds 0 to both.
                                    old_total_files = old_total_files + 1 - info_existed
                                    tot_infos = tot_infos + 1 - info_existed + info_replaced
                                Catch ex As Exception
                                    add_to_err_list(err_list, "update failed for info files: " & ex.Message)
                                End Try
                            End If

                        End If
                    End If
                Next
                If force_file_update = -1 Then
                    ' And binds tighter than Or. The row is updated if anything was appended or
                    ' newly added, or if generated entries were seen while column 3 still reads
                    ' "False".
                    If appndd_to_ffp > 0 Or old_total_files > 0 Or appndd_to_md5 > 0 Or mcs_committed = -1 And m_folders.Rows(0).Item(3).ToString = "False" Then
                        ' The generated flag stays set once column 3 reads "True".
                        If mcs_committed = -1 Or m_folders.Rows(0).Item(3).ToString = "True" Then
                            update_file = -1
                        Else
                            update_file = 0
                        End If
                        ' Columns 4, 5 and 6 hold the stored md5, ffp and info counts, and this
                        ' run's additions are added to them. Val turns an empty value into 0.
                        foldersTableAdapter1.UpdateQuery(update_file, appndd_to_md5 + Val(m_folders.Rows(0).Item(4).ToString), appndd_to_ffp + Val(m_folders.Rows(0).Item(5).ToString), old_total_files + Val(m_folders.Rows(0).Item(6).ToString), volume_pk, new_ver_scan_date, got_new_lines, fldname_with_no_root)
                        tot_folders = tot_folders + 1
                        ' The grid row shows the new totals, not just this run's additions.
                        DataGridView3.Rows(grid3_row).Cells(8).Value = Format(post_date, date_fmt_combo.Text)
                        DataGridView3.Rows(grid3_row).Cells(9).Value = Format(old_total_files + Val(m_folders.Rows(0).Item(6).ToString), "#")
                        DataGridView3.Rows(grid3_row).Cells(10).Value = Format(appndd_to_ffp + Val(m_folders.Rows(0).Item(5).ToString), "#")
                        DataGridView3.Rows(grid3_row).Cells(11).Value = Format(appndd_to_md5 + Val(m_folders.Rows(0).Item(4).ToString), "#")
                        DataGridView3.Rows(grid3_row).Cells(12).Value = CBool(update_file)
                        DataGridView3.Rows(grid3_row).Cells(13).Value = volume_pk
                        Application.DoEvents()
                    End If
                End If
            End If
        Catch ex As Exception
            ' Covers the folder lookup and everything after it. Per-entry and per-piece failures
            ' are handled by the inner Catch blocks.
            add_to_err_list(err_list, "checksum update failed: " & ex.Message)
        End Try

    End Sub

End Class
