' Handles the folder-rename workflow of the checksum form, plus two path helpers. The one-shot
' Timer_dgv3 tick walks a table of dropped folder paths, adds each existing folder to
' DataGridView3 and, when rename mode is on, checks the newly added row with
' load_grid_add_for_rename. That method ties the folder's single mismatched generated file to one
' database record through the info-file table and the stored checksum strings, then fills the
' row's database columns. In load_db_for_rename mode it also renames the file and the database
' entries to the current folder name. The rename-mode checkbox handler guards the grid and buttons
' around this mode, while rename_other_gen_files gives stray generated files numbered names and
' get_volume derives a volume name and parent subfolder for a path.
Partial Public Class mychecksums
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once per drop. The timer disables itself first, so DoEvents in the loop cannot let a
    ''' later tick start a second run, and the drop table is emptied at the end even when Load by
    ''' Filename blocks processing.
    ''' </summary>
    Private Sub Timer_dgv3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_dgv3.Tick
        Timer_dgv3.Enabled = False
        Dim i As Long
        Dim dStart As Date
        Dim fld As String, rslt As String
        Dim ii As Long, last As Long, grid3_row As Long

        dStart = Now()
        fld = ""
        rslt = ""
        ' These totals are reset for each run so the summary boxes below report only this drop.
        err_cnt = 0
        tot_folders = 0
        tot_folders_db = 0
        Me.Cursor = Cursors.WaitCursor

        Dim msg As String
        msg = ""
        ii = 0
        grid3_row = 0
        last = DataGridView3.Rows.Count

        If load_by_filename.Checked Then
            MsgBox("cannot drop into the grid when Load by Filename is checked - use Get Folder button")
        Else
            ProgressBar1.Minimum = 0
            ProgressBar1.Value = 0
            ' The maximum equals the number of dropped paths, so one increment per path keeps
            ' Value in range; a cancel exits before incrementing.
            ProgressBar1.Maximum = last_dgv3_drop_table

            Call initial_cncl()
            ' The drop table is read from index 1 through last_dgv3_drop_table; index 0 is not
            ' read here.
            For i = 1 To last_dgv3_drop_table
                fld = dgv3_drop_table(i)
                ' DoEvents below lets a click on the cancel control be processed between folders,
                ' and once its text reads Canceled the remaining paths are skipped.
                If cncl.Text = "Canceled" Then
                    Exit For
                End If
                ProgressBar1.Value += 1
                Application.DoEvents()

                ' Paths that are files or no longer exist are skipped without counting as errors.
                If IO.Directory.Exists(fld) Then

                    Try
                        Call load_grid_add_folder(fld, ii, err_cnt, "load_grid", 0)
                        If load_for_folder_rename.Checked Then
                            ' The rename check targets the last grid row, on the expectation that
                            ' the folder was just appended there. If it was not, that row's
                            ' filename differs from fld and the check returns without effect.
                            ' Exceptions from either call are swallowed so one bad folder does not
                            ' stop the drop.
                            Call load_grid_add_for_rename(fld, ii, err_cnt, "load_grid_for_rename", DataGridView3.Rows.Count - 1)
                        End If
                    Catch ex As Exception
                    End Try
                End If
            Next
            ' ii is passed by reference into load_grid_add_folder, and only a nonzero count
            ' triggers sort_grid3_remove_dups, once after the loop.
            If ii > 0 Then
                Call sort_grid3_remove_dups()
            End If

            If load_for_folder_rename.Checked Then
                ' err_cnt is the field passed to both calls, so anything either call adds is
                ' subtracted from the renamable total. Example: 10 folders added with 3 errors
                ' give 7.
                MsgBox("folders added to grid: " & Format(tot_folders, "0") & vbCrLf & _
                       "folders that can be renamed: " & Format(tot_folders - err_cnt, "0") & vbCrLf & _
                       "Completion time(minutes): " & Format(Now().Subtract(dStart).TotalMinutes, "0.0"))
            Else
                If err_cnt > 0 Then
                    MsgBox("there were errors processing drop " & Format(err_cnt, "0") & " folders - see msg column")
                End If
                ' The totals box appears only for more than one folder, so a single-folder drop
                ' ends silently unless errors occurred.
                If tot_folders > 1 Then
                    MsgBox("folders added: " & Format(tot_folders, "0") & vbCrLf & _
                       "folders in database: " & Format(tot_folders_db, "0") & vbCrLf & _
                       "Completion time(minutes): " & Format(Now().Subtract(dStart).TotalMinutes, "0.0"))
                End If
            End If
        End If
        Call clear_cncl()
        Me.Cursor = Cursors.Default
        ReDim dgv3_drop_table(0)
        last_dgv3_drop_table = 0
    End Sub

    ''' <summary>
    ''' load_for_folder_rename_checked_state_last_user records whether the user accepted rename mode
    ''' (-1) or not (0). Setting Checked from code fires this handler again, and the flag turns that
    ''' second call into a no-op instead of a second prompt.
    ''' </summary>
    Private Sub load_for_folder_rename_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles load_for_folder_rename.CheckedChanged
        Dim proceed As Boolean

        If load_for_folder_rename.Checked Then
            If load_for_folder_rename_checked_state_last_user = 0 Then
                load_for_folder_rename_checked_state_last_user = -1
                proceed = MsgBox("Warning - this is an advanced feature not normally used - read help file for usage" & vbCrLf & vbCrLf & _
           "continuing with OK will clear the grid" & vbCrLf & vbCrLf & _
           "then folders that are added to the grid are checked against their generated checksum file to see if the folder has been renamed" & vbCrLf & vbCrLf & _
           "folders found to have been renamed are displayed in the grid and can be renamed in the database to the new foldername name using the load db buttons", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok
                ' Accepting clears the grid, disables the generate and location-update buttons,
                ' and unchecks Load by Filename so the two modes are not on together. Its own flag
                ' is reset to 0 first.
                If proceed Then
                    DataGridView3.Rows.Clear()
                    gen_all.Enabled = False
                    gen_sel.Enabled = False
                    Update_all_loc.Enabled = False
                    Update_sel_loc.Enabled = False

                    load_by_filename_checked_state_last_user = 0
                    load_by_filename.Checked = False
                Else
                    ' Refusing sets the flag to 0 before unchecking, so the re-entered call lands
                    ' in the unchecked branch, finds 0 and does nothing.
                    load_for_folder_rename_checked_state_last_user = 0
                    load_for_folder_rename.Checked = False
                End If
            End If
        Else
            ' Leaving the mode prompts only if the user had accepted it. A refusal restores
            ' Checked with the flag at -1, so the re-entered call skips the prompt.
            If load_for_folder_rename_checked_state_last_user = -1 Then
                proceed = MsgBox("Are you sure you want to exit load by file mode -- continuing with OK will clear the grid", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok
                If proceed Then
                    DataGridView3.Rows.Clear()
                    gen_all.Enabled = True
                    gen_sel.Enabled = True
                    Update_all_loc.Enabled = True
                    Update_sel_loc.Enabled = True

                    load_for_folder_rename_checked_state_last_user = 0
                Else
                    load_for_folder_rename_checked_state_last_user = -1
                    load_for_folder_rename.Checked = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Checks one grid row as a renamed folder and, in load_db_for_rename mode, applies the rename.
    ''' Each failure writes a reason into the row's msg cell, adds one to err_cnt and returns with
    ''' the row unchecked.
    ''' </summary>
    Sub load_grid_add_for_rename(ByVal fld As String, ByRef cnt As Long, ByRef err_cnt As Long, ByRef mode As String, ByVal grid3_row As Long)
        Dim dt_folders As New MyChecksumsDataSet1TableAdapters.foldersTableAdapter, rslt As String = "", oldname As String = ""
        Dim dt_checksums As New MyChecksumsDataSet1TableAdapters.checksumsTableAdapter, dt As System.Data.DataTable
        Dim dt_infotbl As New MyChecksumsInfoDataSet1TableAdapters.InfoTableAdapter, dt_info As System.Data.DataTable
        Dim ii As Integer, last As Integer, msg As String = "", fn As String
        Dim checksumid As Long, s As String, o As String
        Dim dt_checksums_tbl As System.Data.DataTable, idx As Long, file_from As String = "", file_from_action As Long
        Dim matchid As Long, lastmatchid As Long, filedata As String, fileid As Long
        Dim folderid As Long, lastname As String, fileexist As Long, filecount As Long

        Dim dStart As Date = Now()
        Dim ffptot As String
        Dim rename_from_to_gen_file As String = ""
        Dim orig_fld As String, lastfilename As String, lastpath As String

        folderid = 0
        lastname = ""
        Dim lastfolder As String = ""
        fn = ""
        file_from_action = 0
        fileid = 0
        filedata = ""
        fileexist = 0
        filecount = 0
        filedata = ""
        ffptot = ""
        Dim add_date As String = ""
        Dim gen_ck As Long = 0
        Dim infotot As String = ""
        Dim md5tot As String = ""
        Dim volume As String = ""

        ' An empty grid returns without touching err_cnt, as does a row whose filename cell
        ' differs from fld just below.
        If DataGridView3.Rows.Count = 0 Then
            Exit Sub
        End If

        ' Unchecking first means every early return leaves the row unchecked.
        DataGridView3.Rows.Item(grid3_row).Cells(0).Value = CheckState.Unchecked
        If fld <> DataGridView3.Rows.Item(grid3_row).Cells(dgv3_col_fn).Value Then
            Exit Sub
        End If

        ' A message already on the row means it was flagged before this call, so it is only
        ' counted toward err_cnt.
        If DataGridView3.Rows.Item(grid3_row).Cells(dgv3_col_msg).Value > "" Then
            err_cnt += 1
            Exit Sub
        End If

        ' Cell 7 tells whether the folder has a generated file, and it is tested before the disk
        ' is scanned.
        If DataGridView3.Rows.Item(grid3_row).Cells(7).Value = False Then
            DataGridView3.Rows.Item(grid3_row).Cells(dgv3_col_msg).Value = "folder does not have a " & mc_suffix & " file"
            err_cnt += 1
            Exit Sub
        End If
        If Not (IO.Directory.Exists(fld)) Then
            DataGridView3.Rows.Item(grid3_row).Cells(dgv3_col_msg).Value = "folder no longer exists at: " + DataGridView3.Rows.Item(grid3_row).Cells(dgv3_col_fn).Value

            err_cnt += 1
            Exit Sub
        End If

        Try
            For Each foundFile As String In My.Computer.FileSystem.GetFiles(fld)
                If (is_mcs_gen_file(foundFile) = True) Then
                    ' A generated file whose path equals fld plus strip_fld_root(fld) plus
                    ' mc_suffix counts as in sync and ends the check at once, even if other
                    ' generated files exist. Exactly one other generated file must be present, and
                    ' a second one fails as ambiguous. A listing error goes to add_to_err_list,
                    ' and the check continues with whatever was found.
                    If foundFile <> fld + IO.Path.DirectorySeparatorChar + strip_fld_root(fld) + mc_suffix Then
                        If rename_from_to_gen_file > "" Then
                            DataGridView3.Rows.Item(grid3_row).Cells(dgv3_col_msg).Value = "folder has too many generated " & mc_suffix & " files to choose from"
                            err_cnt += 1
                            Exit Sub
                        Else
                            rename_from_to_gen_file = foundFile
                        End If
                    Else
                        DataGridView3.Rows.Item(grid3_row).Cells(dgv3_col_msg).Value = "folder name and generated file name are in sync - so nothing to try to rename from"
                        err_cnt += 1
                        Exit Sub
                    End If
                End If
            Next
        Catch ex As Exception
            add_to_err_list(rslt, "error: " & ex.Message)
        End Try
        If rename_from_to_gen_file = "" Then
            DataGridView3.Rows.Item(grid3_row).Cells(dgv3_col_msg).Value = "folder missing a generated " & mc_suffix & " file to rename from"
            err_cnt += 1
            Exit Sub
        End If
        ' This stripped name is the key for the info-table lookup and, when writing, the old name
        ' replaced in that table.
        oldname = strip_fld_root(rename_from_to_gen_file)
        Try
            dt_info = dt_infotbl.GetDataByFilename(oldname)
            If dt_info.Rows.Count > 0 Then
                ' Every info row with this filename must carry one checksum id. checksumid starts
                ' at 0 and takes the first id; repeats of it pass, and a different id fails.
                ' Example: ids 5,5 give 5, while ids 5,7 fail on the second row.
                For ii = 0 To dt_info.Rows.Count - 1
                    If checksumid <> Val(dt_info.Rows.Item(ii).Item(0).ToString) Then
                        If checksumid = 0 Then
                            checksumid = Val(dt_info.Rows.Item(ii).Item(0).ToString)
                        Else
                            DataGridView3.Rows.Item(grid3_row).Cells(dgv3_col_msg).Value = "file to rename from found more than once in info file database"

                            err_cnt += 1
                            Exit Sub
                        End If
                    End If
                Next
            Else
                DataGridView3.Rows.Item(grid3_row).Cells(dgv3_col_msg).Value = "file to rename from not found in info file database"
                err_cnt += 1
                Exit Sub
            End If
        Catch ex As Exception
            DataGridView3.Rows.Item(grid3_row).Cells(dgv3_col_msg).Value = "error reading mychecksum info file database: " & ex.Message
            err_cnt += 1
            Exit Sub
        End Try

        Try
            ' A folder already recorded under its current name is rejected, since renaming another
            ' record to it would duplicate the name.
            dt = dt_folders.GetDataForFolderName(strip_fld_root(fld))
            If dt.Rows.Count > 0 Then
                DataGridView3.Rows.Item(grid3_row).Cells(dgv3_col_msg).Value = "folder to rename to is already in the database"
                err_cnt += 1
                Exit Sub
            End If
        Catch ex As Exception
            DataGridView3.Rows.Item(grid3_row).Cells(dgv3_col_msg).Value = "error reading mychecksum database: " & ex.Message
            err_cnt += 1
            Exit Sub
        End Try
        Try
            ' The record found by id supplies the old folder name in column 0, which the folder
            ' update later uses, plus the values shown in cells 8 to 13. CDate on column 2 can
            ' throw, which lands in the catch as a read error.
            dt = dt_folders.GetDataForID(checksumid)
            If dt.Rows.Count = 0 Then
                DataGridView3.Rows.Item(grid3_row).Cells(dgv3_col_msg).Value = "folder to rename from is missing in the database"
                err_cnt += 1
                Exit Sub
            Else
                orig_fld = dt.Rows.Item(0).Item(0).ToString
                add_date = Format(CDate(dt.Rows.Item(0).Item(2).ToString), date_fmt_combo.Text)
                infotot = dt.Rows.Item(0).Item(6).ToString
                ffptot = dt.Rows.Item(0).Item(5).ToString
                md5tot = dt.Rows.Item(0).Item(4).ToString
                volume = dt.Rows.Item(0).Item(7).ToString
                If dt.Rows.Item(0).Item(3).ToString = "True" Then
                    ' Assigning True to a Long stores -1; cell 12 gets it back as a Boolean.
                    gen_ck = True
                End If
                DataGridView3.Rows.Item(grid3_row).Cells(8).Value = add_date
                DataGridView3.Rows.Item(grid3_row).Cells(9).Value = infotot
                DataGridView3.Rows.Item(grid3_row).Cells(10).Value = ffptot
                DataGridView3.Rows.Item(grid3_row).Cells(11).Value = md5tot
                DataGridView3.Rows.Item(grid3_row).Cells(12).Value = CBool(gen_ck)
                DataGridView3.Rows.Item(grid3_row).Cells(13).Value = volume
            End If
        Catch ex As Exception
            DataGridView3.Rows.Item(grid3_row).Cells(dgv3_col_msg).Value = "error reading mychecksum database: " & ex.Message
            err_cnt += 1
            Exit Sub
        End Try

        Try
            ' Confirms the folder still holds at least one non-generated file listed under this
            ' id. Names containing mc_suffix are skipped, and a name equal to the previous row's
            ' is skipped too, so only adjacent repeats collapse. The first file found on disk ends
            ' the loop with fileexist at -1.
            dt_info = dt_infotbl.GetDataByid(checksumid)
            lastfilename = ""
            fileexist = 0
            filecount = 0
            If dt_info.Rows.Count > 0 Then
                For ii = 0 To dt_info.Rows.Count - 1
                    If lastfilename <> dt_info.Rows.Item(ii).Item(1).ToString Then
                        lastfilename = dt_info.Rows.Item(ii).Item(1).ToString
                        idx = InStr(1, lastfilename, mc_suffix)
                        If idx = 0 Then
                            filecount += 1
                            If IO.File.Exists(fld + "\" + lastfilename) Then
                                fileexist = True
                                Exit For
                            End If
                        End If
                    End If
                Next
            Else
                DataGridView3.Rows.Item(grid3_row).Cells(dgv3_col_msg).Value = "file to rename from not found in info file database"
                err_cnt += 1
                Exit Sub
            End If
        Catch ex As Exception
            err_cnt += 1
            DataGridView3.Rows.Item(grid3_row).Cells(dgv3_col_msg).Value = "error reading mychecksum info file database: " & ex.Message
            Exit Sub
        End Try
        ' Failure needs listed files with none present; if every listed name contains mc_suffix,
        ' filecount stays 0 and the check passes. Example: rows a.txt, a.txt and one generated
        ' name give filecount 1, so the row fails if a.txt is absent.
        If fileexist = 0 And filecount > 0 Then
            DataGridView3.Rows.Item(grid3_row).Cells(dgv3_col_msg).Value = "could not match an info file from the database to the folder"
            err_cnt += 1
            Exit Sub
        End If

        Try
            filedata = My.Computer.FileSystem.ReadAllText(rename_from_to_gen_file)
        Catch ex As Exception
            DataGridView3.Rows.Item(grid3_row).Cells(dgv3_col_msg).Value = "error reading: " & rename_from_to_gen_file & " - " & ex.Message
            err_cnt += 1
            Exit Sub
        End Try
        Try
            ' Each checksum stored for the id must occur in the generated file's text by substring
            ' search. One miss rejects the folder, and an id with no checksums is rejected too.
            dt_checksums_tbl = dt_checksums.GetDataForId(checksumid)
            If dt_checksums_tbl.Rows.Count > 0 Then
                For ii = 0 To dt_checksums_tbl.Rows.Count - 1
                    idx = InStr(1, filedata, dt_checksums_tbl.Rows.Item(ii).Item(0).ToString)
                    If idx = 0 Then
                        DataGridView3.Rows.Item(grid3_row).Cells(dgv3_col_msg).Value = "checksum in database did not match to generated file in folder"
                        err_cnt += 1
                        Exit Sub
                    End If
                Next
            Else
                DataGridView3.Rows.Item(grid3_row).Cells(dgv3_col_msg).Value = "no checksums in database were found to try to try match to"
                err_cnt += 1
                Exit Sub
            End If
        Catch ex As Exception
            DataGridView3.Rows.Item(grid3_row).Cells(dgv3_col_msg).Value = "error reading mychecksum database for checksums: " & ex.Message
            err_cnt += 1
            Exit Sub
        End Try
        ' Only this mode writes anything. The drop timer passes load_grid_for_rename, so a drop
        ' only checks and fills the row.
        If mode = "load_db_for_rename" Then
            ' A failed file rename stops here, so the database keeps the names on disk. Each
            ' database step records its own error and continues, and the row is still checked at
            ' the end even if one failed.
            Try
                ' RenameFile takes a bare new name, so the file stays in fld under the name the
                ' in-sync test above compares against.
                My.Computer.FileSystem.RenameFile(rename_from_to_gen_file, strip_fld_root(fld) + mc_suffix)
            Catch ex As Exception
                err_cnt += 1
                DataGridView3.Rows.Item(grid3_row).Cells(dgv3_col_msg).Value = "error renaming " & mc_suffix & "file to use folder name: " & ex.Message
                Exit Sub
            End Try

            Try
                ' The info update receives the new filename, the checksum id and the old name; the
                ' folder update below receives the current folder name and orig_fld.
                dt_infotbl.UpdateFilenameQuery(strip_fld_root(fld) + mc_suffix, checksumid, oldname)
            Catch ex As Exception
                err_cnt += 1
                DataGridView3.Rows.Item(grid3_row).Cells(dgv3_col_msg).Value = "error in database renaming " & mc_suffix & " info file to use current folder name: " & ex.Message
            End Try

            Try
                dt_folders.UpdateFolderNameQuery(strip_fld_root(fld), orig_fld)
            Catch ex As Exception
                err_cnt += 1
                DataGridView3.Rows.Item(grid3_row).Cells(dgv3_col_msg).Value = "error in database renaming folder to current folder name: " & ex.Message
            End Try
        End If
        ' Reached only when every check above passed.
        DataGridView3.Rows.Item(grid3_row).Cells(0).Value = True
    End Sub
    ''' <summary>
    ''' Only turns the advanced group boxes and DataGridView5 on; with the box unchecked, this
    ''' method leaves their visibility unchanged.
    ''' </summary>
    Private Sub set_show_advanced_options()
        If show_advanced_options_on_tabs.Checked Then
            GroupBox4.Visible = True
            GroupBox5.Visible = True
            DataGridView5.Visible = True
            GroupBox6.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Renames each generated file in fld except the one matching the folder name, appending
    ''' oldver, a three-digit counter and .txt. Listing and renaming errors are swallowed, so a file
    ''' that cannot be renamed stays as it is.
    ''' </summary>
    Sub rename_other_gen_files(ByVal fld As String)
        Dim ii As Long = 0, tmp As String = ""
        Try
            For Each foundFile As String In My.Computer.FileSystem.GetFiles(fld)
                If foundFile <> fld + IO.Path.DirectorySeparatorChar + strip_fld_root(fld) + mc_suffix Then
                    If is_mcs_gen_file(foundFile) Then
                        ii = 1
                        ' Finds the first unused counter from 1: if the 001 name exists, 002 is
                        ' tried, and so on. If every name through 1000 exists, the loop ends with
                        ' tmp on the 1000 name and the rename below fails silently.
                        Do
                            tmp = foundFile & oldver + Format(ii, "000") & ".txt"
                            If Not (IO.File.Exists(tmp)) Then
                                Exit Do
                            End If
                            ii += 1
                        Loop Until ii > 1000
                        Try
                            ' RenameFile accepts only a new name, not a path, so tmp goes through
                            ' strip_fld_root.
                            My.Computer.FileSystem.RenameFile(foundFile, strip_fld_root(tmp))
                        Catch ex As Exception
                        End Try
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Returns a volume name for fld and sets subfolder to the path between the root and the
    ''' folder's own name. Example: for D:\music\rock\album the first separator is at 3 and the last
    ''' at 14, so subfolder is Mid(fld,3,11) = \music\rock. D:\album gives an empty subfolder.
    ''' </summary>
    Function get_volume(ByVal fld As String, ByRef subfolder As String) As String
        Dim f As String = "", d As IO.DriveInfo, i As Integer, fs As Integer, ls As Integer
        subfolder = ""
        f = RTrim(LTrim(ovr_vol.Text))
        ' A nonblank override volume wins and fld is ignored. One trailing backslash is stripped
        ' from the volume, and the override subfolder is trimmed, loses a trailing backslash and
        ' gains a leading one. Example: Backup\ and photos\ give Backup and \photos.
        If f > "" Then
            If Mid(f, Len(f), 1) = "\" Then
                f = Mid(f, 1, Len(f) - 1)
            End If
            get_volume = f
            subfolder = RTrim(LTrim(ovr_subfld.Text))
            If subfolder > "" Then
                If Mid(subfolder, Len(subfolder), 1) = "\" Then
                    subfolder = Mid(subfolder, 1, Len(subfolder) - 1)
                End If
                If Not (Mid(subfolder, 1, 1) = "\") Then
                    subfolder = "\" + subfolder
                End If
            End If
            Exit Function
        End If
        Try
            ' GetDriveInfo throws for a UNC path, and VolumeLabel can throw for a drive that is
            ' not ready; both cases go to the catch below.
            d = My.Computer.FileSystem.GetDriveInfo(fld)
            f = d.VolumeLabel
            fs = InStr(1, fld, IO.Path.DirectorySeparatorChar, CompareMethod.Binary)
            If fs > 0 And fs < Len(fld) Then
                ls = InStrRev(fld, IO.Path.DirectorySeparatorChar)
                If ls > fs Then
                    subfolder = Mid(fld, fs, ls - fs)
                End If
            End If
        Catch ex As Exception
            ' The volume is \\server\share, found from the separators after the server and after
            ' the share. If that second separator lies past position 11, the volume is cut to the
            ' first 11 characters and subfolder stays empty. Example: in \\nas\pub\docs\x the
            ' separator is at 10, giving \\nas\pub and subfolder Mid(fld,10,5) = \docs.
            If Mid(fld, 1, 2) = "\\" Then
                'unc path
                i = InStr(3, fld, "\")
                If i > 0 And Len(fld) > i + 1 Then
                    i = InStr(i + 2, fld, "\")
                    If i > 0 Then
                        If i > 11 Then
                            f = Mid(fld, 1, 11)
                        Else
                            f = Mid(fld, 1, i - 1)
                            fs = i
                            If fs > 0 And fs < Len(fld) Then
                                ls = InStrRev(fld, "\")
                                If ls > fs Then
                                    subfolder = Mid(fld, fs, ls - fs)
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End Try
        ' When no label was obtained (a blank label, a failed local lookup or an unparsed UNC
        ' path), the first two characters such as D: serve as the volume, and subfolder is derived
        ' as above.
        If f = "" Then
            f = Mid(fld, 1, 2)
            fs = InStr(1, fld, IO.Path.DirectorySeparatorChar, CompareMethod.Binary)
            If fs > 0 And fs < Len(fld) Then
                ls = InStrRev(fld, IO.Path.DirectorySeparatorChar)
                If ls > fs Then
                    subfolder = Mid(fld, fs, ls - fs)
                End If
            End If
        End If
        get_volume = f
    End Function
End Class
