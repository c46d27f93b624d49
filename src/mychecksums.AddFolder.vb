' Scans a folder's files and those of the subfolders two levels below it, sending each file
' through load_grid_add_folder_file. That call fills checksum and info tables and counters that
' are shared across the whole scan by reference. After the scan, mode picks the outcome:
' "load_grid" adds a summary row to DataGridView3 and compares it with the folder's database
' record, "load_db" hands the tables to load_db_for_folder, and "gen_cs" runs md5deep in the
' folder and writes a generated checksum file. Errors are gathered into err_msg through
' add_to_err_list rather than raised, and cncl.Text is polled between files and folders so the
' user can cancel.
Imports System.IO

Partial Public Class mychecksums
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' First line of every generated checksum file, followed by the generation timestamp.
    ''' </summary>
    Private Const gen_header_1 As String = ";generated at: "


    ''' <summary>
    ''' cnt goes up once per grid row added in "load_grid" and is passed through to the per-file
    ''' calls, err_cnt goes up at most once per folder, and grid3_row is the existing grid row that
    ''' "load_db" and "gen_cs" write their results into.
    ''' </summary>
    Sub load_grid_add_folder(ByVal fld As String, ByRef cnt As Long, _
                ByRef err_cnt As Long, ByRef mode As String, ByVal grid3_row As Long)


        Dim gen_txt As String = ""

        ' Sentinels set 100 years before and after the current time, so the per-file calls can
        ' tell whether either was ever replaced by a real file date.
        Dim last_date As Date
        Dim last_date_alt As Date
        ' Counts of filled entries in ffp_tbl and md5_tbl, which the grid compares against
        ' file_cnt.
        Dim last_ffp_tbl As Long
        Dim last_md5_tbl As Long
        Dim file_cnt As Long
        Dim name_of_generated_file As String

        ' Flags use -1 for true, so CBool(-1) shows as a checked cell; mycs_gen is set during the
        ' per-file calls when a generated file is found.
        Dim mycs_gen As Long
        Dim mycs_gen_match As Long
        ' Set to -1 only when the checksum file did not exist in the folder before it was written,
        ' so the info count is raised just for a new file.
        Dim new_gen_file As Long
        Dim gen_in_other_fld As Long

        Dim fld_root As String
        Dim md5tot As String
        Dim add_date As String
        Dim infotot As String
        Dim ffptot As String

        Dim gen_ck As Long

        Dim volume As String


        Const sys_vol As String = "System Volume Information"
        Const recycle_bin As String = "$RECYCLE.BIN"
        Dim err_msg As String
        Dim all_folder_files_gth As String
        Dim ta_cksm As MyChecksumsDataSet1TableAdapters.checksumsTableAdapter
        Dim fld_date_to_use As Date
        Dim current_date As Date
        Dim last_info_tbl As Long

        ' The stripped root name is the key used for database lookups and for generated file
        ' names.
        fld_root = strip_fld_root(fld)
        ' The empty Then branch skips these system folders completely: no row, no counters and no
        ' error are recorded.
        If fld_root = sys_vol Or fld_root = recycle_bin Then
        Else

            file_cnt = 0
            current_date = Now()
            ' Kept in current_date so the sentinel test after the scan compares against exactly
            ' the same value.
            last_date = current_date.AddYears(-100)

            last_date_alt = current_date.AddYears(100)
            last_ffp_tbl = 0
            last_md5_tbl = 0
            last_info_tbl = 0


            ' The VB bound is inclusive, so each array has 10001 slots and info_tbl has 101.
            Dim ffp_tbl(max_cs) As String
            Dim md5_tbl(max_cs) As String
            Dim ffp_fn_tbl(max_cs) As String
            Dim md5_fn_tbl(max_cs) As String
            Dim ffp_gen_tbl(max_cs) As Long
            Dim md5_gen_tbl(max_cs) As Long
            Dim info_tbl(max_info) As String

            err_msg = ""
            Dim ta_folders As New MyChecksumsDataSet1TableAdapters.foldersTableAdapter
            ta_cksm = New MyChecksumsDataSet1TableAdapters.checksumsTableAdapter
            Dim ta_info As New MyChecksumsInfoDataSet1TableAdapters.InfoTableAdapter
            Dim md5_out As String = ""
            Dim md5_err As String = ""

            gen_txt = ""
            new_gen_file = 0


            mycs_gen = 0
            mycs_gen_match = 0
            gen_in_other_fld = 0

            all_folder_files_gth = ""
            Dim fl As String
            Try

                ' Every call passes the root fld rather than the file's own subfolder, so all
                ' counts and tables build up into a single total for the root folder.
                For Each fl In My.Computer.FileSystem.GetFiles(fld)

                    ' A cancel leaves the loop at once; the later Exit Sub then drops the partial
                    ' results.
                    If cncl.Text = "Canceled" Then Exit For


                    load_grid_add_folder_file(fl, err_msg, cnt, fld, file_cnt, _
                        last_info_tbl, last_date, last_ffp_tbl, _
                        last_md5_tbl, ffp_tbl, md5_tbl, ffp_fn_tbl, md5_fn_tbl, ffp_gen_tbl, md5_gen_tbl, _
                        info_tbl, mode, gen_txt, mycs_gen, mycs_gen_match, last_date_alt, grid3_row)

                Next

            Catch ex As Exception
                ' An exception here stops the remaining top-level files, but the subfolder scan
                ' below still runs.
                add_to_err_list(err_msg, "error: " & ex.Message)
            End Try

            Try

                ' Each level has its own Try, so an unreadable subfolder skips only that branch
                ' and adds its message to err_msg.
                For Each fld1 In My.Computer.FileSystem.GetDirectories(fld)

                    If cncl.Text = "Canceled" Then Exit For
                    Try

                        For Each fl In My.Computer.FileSystem.GetFiles(fld1)

                            If cncl.Text = "Canceled" Then Exit For

                            load_grid_add_folder_file(fl, err_msg, cnt, fld, file_cnt, _
                                last_info_tbl, last_date, last_ffp_tbl, _
                                last_md5_tbl, ffp_tbl, md5_tbl, ffp_fn_tbl, md5_fn_tbl, ffp_gen_tbl, md5_gen_tbl, _
                                info_tbl, mode, gen_txt, mycs_gen, mycs_gen_match, last_date_alt, grid3_row)

                        Next


                        Try

                            For Each fld2 In My.Computer.FileSystem.GetDirectories(fld1)

                                If cncl.Text = "Canceled" Then Exit For

                                Try

                                    For Each fl In My.Computer.FileSystem.GetFiles(fld2)

                                        If cncl.Text = "Canceled" Then Exit For

                                        load_grid_add_folder_file(fl, err_msg, cnt, fld, file_cnt, _
                                            last_info_tbl, last_date, last_ffp_tbl, _
                                            last_md5_tbl, ffp_tbl, md5_tbl, ffp_fn_tbl, md5_fn_tbl, ffp_gen_tbl, md5_gen_tbl, _
                                            info_tbl, mode, gen_txt, mycs_gen, mycs_gen_match, last_date_alt, grid3_row)

                                    Next


                                    Try

                                        ' Folders at this depth are never read; each one only adds
                                        ' a message, so a folder with three such subfolders gets
                                        ' the message three times.
                                        For Each fld3 In My.Computer.FileSystem.GetDirectories(fld2)

                                            If cncl.Text = "Canceled" Then Exit For

                                            add_to_err_list(err_msg, "folder has too many subfolder levels - only looking at files in first 4 levels")


                                        Next

                                    Catch ex As Exception
                                        add_to_err_list(err_msg, "error: " & ex.Message)
                                    End Try


                                Catch ex As Exception
                                    add_to_err_list(err_msg, "error: " & ex.Message)
                                End Try

                            Next

                        Catch ex As Exception
                            add_to_err_list(err_msg, "error: " & ex.Message)
                        End Try


                    Catch ex As Exception
                        add_to_err_list(err_msg, "error: " & ex.Message)
                    End Try


                Next


            Catch ex As Exception
                add_to_err_list(err_msg, "error: " & ex.Message)
            End Try

            ' Leaving here on cancel also skips the row, the database write and the err_cnt
            ' increment.
            If cncl.Text = "Canceled" Then Exit Sub

            Select Case mode

                Case "load_grid", "load_db", "load_info_file"

                    ' If no generated file turned up among the scanned files, the copy kept in the
                    ' central generated-files folder is fed through the same per-file routine so
                    ' its checksums are counted too.
                    If mycs_gen = 0 Then

                        name_of_generated_file = work_folder & IO.Path.DirectorySeparatorChar & generated_files_folder & IO.Path.DirectorySeparatorChar _
                            & strip_fld_root(fld) & mc_suffix

                        If My.Computer.FileSystem.FileExists(name_of_generated_file) = True Then

                            load_grid_add_folder_file(name_of_generated_file, err_msg, cnt, fld, file_cnt, _
                                last_info_tbl, last_date, last_ffp_tbl, _
                                last_md5_tbl, ffp_tbl, md5_tbl, ffp_fn_tbl, md5_fn_tbl, ffp_gen_tbl, md5_gen_tbl, _
                                info_tbl, mode, gen_txt, mycs_gen, mycs_gen_match, last_date_alt, grid3_row)

                        End If

                    End If

            End Select

            Select Case mode

                Case "load_grid"


                    ' Fields default to empty and gen_ck to 0, so a folder with no database record
                    ' still gets a row with blank database columns.
                    fld_root = strip_fld_root(fld)

                    add_date = "" : infotot = "" : ffptot = "" : md5tot = "" : volume = ""
                    gen_ck = 0

                    Try
                        ' Only the first matching row is used. Columns by index: 2 add_date, 3
                        ' generated, 4 md5tot, 5 ffptot, 6 infotot, 7 volume. If CDate
                        ' throws, the values after it stay empty.
                        Dim dt_folder As DataTable = ta_folders.GetDataForFolderName(fld_root)
                        If dt_folder.Rows.Count > 0 Then
                            add_date = Format(CDate(dt_folder.Rows(0)(2).ToString), date_fmt_combo.Text)
                            infotot = dt_folder.Rows(0)(6).ToString
                            ffptot = dt_folder.Rows(0)(5).ToString
                            md5tot = dt_folder.Rows(0)(4).ToString
                            volume = dt_folder.Rows(0)(7).ToString

                            If dt_folder.Rows(0)(3).ToString = "True" Then _
                                gen_ck = -1
                            ' Counts only folders that have a database record, unlike tot_folders,
                            ' which counts every row added.
                            tot_folders_db = tot_folders_db + 1
                        End If
                    Catch ex As Exception
                        add_to_err_list(err_msg, "error: " & ex.Message)
                    End Try

                    ' If no file moved last_date off its sentinel, the alternate date is used
                    ' instead, and it may itself still be the sentinel 100 years ahead.
                    If last_date = current_date.AddYears(-100) Then
                        fld_date_to_use = last_date_alt
                    Else
                        fld_date_to_use = last_date
                    End If


                    With DataGridView3.Rows

                        ' Format with "#" turns 0 into an empty string, so a folder with no info
                        ' files shows a blank cell rather than 0.
                        .Add(True, strip_fld_root(fld), Format(fld_date_to_use, date_fmt_combo.Text), _
                            Format(last_info_tbl, "#"), Format(file_cnt, "#"), Format(last_ffp_tbl, "#"), _
                            Format(last_md5_tbl, "#"), CBool(mycs_gen), add_date, infotot, _
                            ffptot, md5tot, CBool(gen_ck), volume, _
                              err_msg, fld)

                        tot_folders = tot_folders + 1

                    End With

                    cnt = cnt + 1

                    ' Cells are highlighted when the ffp (5) or md5 (6) count differs from the total,
                    ' when there are no files (4) or no info files (3), and when a
                    ' generated file exists directly in the folder but mycs_gen_match stayed 0 (7).
                    If file_cnt <> last_ffp_tbl Then
                        ' Rows.Count() - 1 targets the row just added. For example, file_cnt 12
                        ' with last_ffp_tbl 10 highlights the ffp cell.
                        DataGridView3.Rows(DataGridView3.Rows.Count() - 1).Cells(5).Style.BackColor = Color.PeachPuff
                    End If

                    If file_cnt <> last_md5_tbl Then
                        DataGridView3.Rows(DataGridView3.Rows.Count() - 1).Cells(6).Style.BackColor = Color.PeachPuff
                    End If

                    If file_cnt = 0 Then
                        DataGridView3.Rows(DataGridView3.Rows.Count() - 1).Cells(4).Style.BackColor = Color.PeachPuff
                    End If

                    If last_info_tbl = 0 Then
                        DataGridView3.Rows(DataGridView3.Rows.Count() - 1).Cells(3).Style.BackColor = Color.PeachPuff
                    End If

                    If mycs_gen_match = 0 And mycs_gen = -1 Then
                        DataGridView3.Rows(DataGridView3.Rows.Count() - 1).Cells(7).Style.BackColor = Color.PeachPuff
                    End If

                Case "load_db"


                    ' Same date choice as in "load_grid", so the database receives the same folder
                    ' date the grid would show.
                    If last_date = current_date.AddYears(-100) Then
                        fld_date_to_use = last_date_alt
                    Else
                        fld_date_to_use = last_date
                    End If

                    ' The table adapters created above are passed in, so database work for the
                    ' folder goes through these instances.
                    load_db_for_folder(fld, err_msg, last_info_tbl, fld_date_to_use, _
                        last_ffp_tbl, last_md5_tbl, ffp_tbl, md5_tbl, ffp_fn_tbl, md5_fn_tbl, _
                        ffp_gen_tbl, md5_gen_tbl, info_tbl, gen_txt, mycs_gen, ta_folders, ta_cksm, ta_info, _
                        grid3_row)


                    ' The string comparison is true for any non-empty message, and the message
                    ' replaces what the msg cell held.
                    If err_msg > "" Then
                        DataGridView3.Rows(grid3_row).Cells(dgv3_col_msg).Value = err_msg
                    End If


                Case "gen_cs"

                    ' Any error from the scan means no checksum file is written for this folder;
                    ' the error shows in the msg column.
                    If err_msg > "" Then
                        DataGridView3.Rows(grid3_row).Cells(dgv3_col_msg).Value = err_msg
                    Else

                        ' The labels and DoEvents let the form repaint before md5deep blocks the
                        ' thread.
                        label_fld.Text = fld
                        label_file.Text = "md5deep"
                        Application.DoEvents()


                        Try


                            Dim sh As New Process
                            sh.StartInfo.CreateNoWindow = True
                            sh.StartInfo.RedirectStandardInput = True
                            sh.StartInfo.UseShellExecute = False
                            sh.StartInfo.RedirectStandardOutput = True
                            sh.StartInfo.RedirectStandardError = True
                            ' md5deep is expected in work_folder. It runs with the folder as its
                            ' working directory, using recursive mode (-r) and relative paths
                            ' (-l), so its output lists the folder's whole tree.
                            sh.StartInfo.FileName = work_folder & "\md5deep.exe"
                            sh.StartInfo.WorkingDirectory = fld

                            sh.StartInfo.Arguments = "-rl *.*"

                            sh.Start()

                            ' If the process cannot start, the error goes into err_msg and no
                            ' file is written. Stderr is read alongside stdout, so a tool that
                            ' fills it can't block.
                            Dim md5_err_read As Threading.Tasks.Task(Of String) = sh.StandardError.ReadToEndAsync()
                            md5_out = sh.StandardOutput.ReadToEnd()
                            md5_err = md5_err_read.Result

                            ' Both streams are drained before waiting, so the process cannot stall
                            ' on a full pipe.
                            sh.WaitForExit()
                            sh.Close()


                        Catch ex As Exception
                            add_to_err_list(err_msg, "error running md5deep: " & ex.Message)
                        End Try

                        Application.DoEvents()

                        ' The layout is three header lines, a blank line, the md5deep output, then
                        ' gen_txt.
                        all_folder_files_gth = gen_header_1 & Format(Now, "MM/dd/yy HH:mm:ss") & vbCrLf & _
                            gen_header_2 & strip_fld_root(fld) & vbCrLf & _
                            ";by mychecksums.exe - http://groups.example/group/checksums" & vbCrLf & vbCrLf & _
                            md5_out & vbCrLf & gen_txt


                        ' The file goes into the folder itself unless the box is checked. If
                        ' writing there fails, it goes to the central folder instead. With
                        ' md5deep failed, it is not written at all.
                        If err_msg > "" Then
                        ElseIf put_gen_in_other_folder.Checked = True Then
                            gen_in_other_fld = -1
                        Else
                            Try

                                ' Checked before writing, because CreateText overwrites an
                                ' existing file and the check would then always succeed.
                                If File.Exists(fld & "\" & strip_fld_root(fld) & mc_suffix) = True Then
                                    new_gen_file = 0
                                Else
                                    new_gen_file = -1
                                End If

                                Dim sw_for_generated As StreamWriter
                                sw_for_generated = File.CreateText(fld & "\" & strip_fld_root(fld) & mc_suffix)
                                sw_for_generated.Write(all_folder_files_gth)
                                sw_for_generated.Close()

                                ' Column 7 marks that a generated file now exists for the folder.
                                DataGridView3.Rows(grid3_row).Cells(7).Value = True

                                If new_gen_file = -1 Then
                                    ' Val of a blank cell is 0, so a folder that showed no info
                                    ' files gets 1 after its first generated file.
                                    DataGridView3.Rows(grid3_row).Cells(3).Value = _
                                        Val(CStr(DataGridView3.Rows(grid3_row).Cells(3).Value)) + 1
                                End If

                                ' tot_folders counts one per folder whose file was written,
                                ' whichever location succeeds.
                                tot_folders = tot_folders + 1

                            Catch ex As Exception
                                gen_in_other_fld = -1
                            End Try


                        End If


                        If gen_in_other_fld = -1 Then
                            Try
                                ' Makes sure the central folder exists before CreateText, which
                                ' would fail on a missing directory.
                                make_directory(generated_files_folder)

                                Dim sw_for_generated As StreamWriter

                                sw_for_generated = File.CreateText(work_folder & "\" & generated_files_folder & "\" _
                                    & strip_fld_root(fld) & mc_suffix)
                                sw_for_generated.Write(all_folder_files_gth)
                                sw_for_generated.Close()
                                DataGridView3.Rows(grid3_row).Cells(7).Value = True

                                tot_folders = tot_folders + 1

                            Catch ex As Exception
                                ' Failing in both places leaves column 7 unchanged and records the
                                ' error for the msg column.
                                add_to_err_list(err_msg, "error: could not write generated file - " & ex.Message)
                            End Try
                        End If


                        Application.DoEvents()

                        If err_msg > "" Then
                            DataGridView3.Rows(grid3_row).Cells(dgv3_col_msg).Value = err_msg

                        Else
                            ' Other generated files in the folder are renamed only when this one
                            ' was written into the folder itself without error.
                            If put_gen_in_other_folder.Checked = False Then
                                rename_other_gen_files(fld)
                            End If
                        End If

                    End If

            End Select


            ' err_cnt counts folders, not messages: a folder with several errors adds one.
            If err_msg > "" Then
                err_cnt = err_cnt + 1
            End If

            ' Gives the form a chance to update and handle a cancel click before the next folder
            ' is processed.
            Application.DoEvents()

        End If

    End Sub

End Class
