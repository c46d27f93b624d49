' Manages the grid of folders (or files) in DataGridView3 and the checksum tables built from
' checksum files. cnt_cs reads one checksum file, splits it into lines and records each new
' checksum in the md5 or ffp arrays, using counters the caller passes by reference so the tables
' can build up across many files. Editing a row's name column renames the folder or files on disk,
' rewrites the full-path column and then refreshes that row's database columns through
' reset_dgv3_db_row. Dropped paths are queued in dgv3_drop_table and Timer_dgv3 is enabled. The
' load buttons walk the rows and hand each full path to load_db_add_by_file or
' load_grid_add_folder, checking cncl for a cancel between rows.
Imports Microsoft.VisualBasic.FileIO
Imports System.Data.SqlServerCe
Imports System
Imports System.ComponentModel

Partial Public Class mychecksums
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the text after the last platform directory separator. For example, "C:\rec\show1"
    ''' has its last separator at 7, so Mid(fld, 8, 12 - 7) gives "show1". A path with no separator
    ''' is returned whole, and a path ending in a separator gives "".
    ''' </summary>
    Public Function strip_fld_root(ByVal fld As String) As String
        Dim pos As Long = InStrRev(fld, IO.Path.DirectorySeparatorChar)
        If pos > 0 Then
            Return Mid(fld, pos + 1, Len(fld) - pos)
        End If
        Return fld
    End Function
    ''' <summary>
    ''' Duplicates are found only between neighbouring rows, so a row is removed only where the sort
    ''' puts equal full-path values next to each other.
    ''' </summary>
    Public Sub sort_grid3_remove_dups()
        DataGridView3.Sort(DataGridViewTextBoxColumn2, ListSortDirection.Ascending)

        ' Starts at 1 because each row is compared with the row before it. On an empty grid
        ' RowCount - 1 is -1, so the loop never runs.
        Dim rw As Long = 1
        Do While (rw <= DataGridView3.RowCount - 1)
            If DataGridView3.Rows(rw).Cells(dgv3_col_fn).Value = DataGridView3.Rows(rw - 1).Cells(dgv3_col_fn).Value Then
                ' rw is not advanced after a removal, so the row that moves up is compared with
                ' the same predecessor. With A, A, A, both later copies go while rw stays 1.
                DataGridView3.Rows.RemoveAt(rw)
            Else
                rw = rw + 1
            End If
        Loop
    End Sub
    ''' <summary>
    ''' Puts an extension, given without its dot, into a category. Audio types return themselves,
    ''' text-like files return "txt", checksum files return "cs", and anything else returns "".
    ''' </summary>
    Public Function set_ext_type(ByVal ext As String) As String
        Select Case ext
            Case "flac", "wav", "shn"
                Return ext
            Case "nfo", "txt", "rtf"
                Return "txt"
            Case "md5", "st5", "ffp"
                Return "cs"
        End Select
        Return ""
    End Function
    ''' <summary>
    ''' The tables are 1-based parallel arrays: checksum, the file name from its line, and a
    ''' generated flag (-1 or 0). last_md5_tbl and last_ffp_tbl hold the highest index in use. Every
    ''' array must have an index at max_cs, because the search can reach that slot.
    ''' </summary>
    Public Sub cnt_cs(ByVal foundfile As String, _
                      ByRef err_list As String, _
                      ByRef last_ffp_tbl As Long, _
                      ByRef last_md5_tbl As Long, _
                      ByRef ffp_tbl() As String, _
                      ByRef md5_tbl() As String, _
                      ByRef ffp_fn_tbl() As String, _
                      ByRef md5_fn_tbl() As String, _
                      ByRef ffp_gen_tbl() As Long, _
                      ByRef md5_gen_tbl() As Long, _
                      ByVal mode As String)
        Dim cs As String = ""
        Dim cs_fn As String = ""
        Dim pos As Integer, last_pos As Integer
        Dim line As String
        Dim file_txt As String
        Dim delim As String
        Dim cs_type As String = ""
        last_pos = -1
        pos = -1

        Dim gen_ck As Long = 0
        ' -1 is the Visual Basic value of True. reset_dgv3_db_row uses the same convention, and
        ' CBool(-1) turns it back into True.
        If is_mcs_gen_file(foundfile) = True Then
            gen_ck = -1
        End If

        ' When loading to the database with load_gen_only checked, files that is_mcs_gen_file does
        ' not recognise are skipped before they are read.
        If mode = "load_db" Then
            Dim load_gen_only_ck As Boolean = load_gen_only.Checked
            If load_gen_only_ck = True Then
                If gen_ck = -1 Then
                Else
                    Exit Sub
                End If
            End If
        End If

        Try
            file_txt = My.Computer.FileSystem.ReadAllText(foundfile)
        Catch ex As Exception
            ' On a read failure the message is added to err_list and the tables are left
            ' unchanged.
            add_to_err_list(err_list, "could not read file: " & foundfile & " - " & ex.Message)
            Exit Sub
        End Try

        Application.DoEvents()

        ' The first of CRLF, CR or LF found anywhere in the text becomes the delimiter for the
        ' whole file. If none is found, delim is "" and the whole text is treated as one line.
        delim = vbCrLf
        pos = InStr(1, file_txt, delim)
        If pos = 0 Then
            delim = vbCr
            pos = InStr(1, file_txt, delim)
            If pos = 0 Then
                delim = vbLf
                pos = InStr(1, file_txt, delim)
                If pos = 0 Then
                    delim = ""
                End If
            End If
        End If
        If Len(file_txt) > 0 Then
            Dim dl As Integer
            dl = Len(delim)
            ' Starting at 1 - dl makes the first line begin at last_pos + dl = 1. For CRLF,
            ' last_pos is -1.
            last_pos = 1 - dl

            pos = -1
            ' Ends after the final line (pos becomes 0) or once either table count reaches max_cs.
            Do While pos <> 0 And last_ffp_tbl <> max_cs And last_md5_tbl <> max_cs
                ' read each entry from file - find end of line
                If dl = 0 Then
                    pos = 0
                    line = file_txt
                Else
                    pos = InStr(last_pos + dl, file_txt, delim)
                    If pos > 0 Then
                        ' The line runs from just after the previous delimiter to just before this
                        ' one. For "ab" & vbCrLf & "cd", pos is 3, so Mid(text, 1, 3 + 1 - 2)
                        ' gives "ab", and last_pos becomes 3.
                        line = RTrim(LTrim(Mid(file_txt, last_pos + dl, pos - last_pos - dl)))
                        last_pos = pos
                    Else
                        ' last line in file does not have terminating cr,nl,sor cr/nl
                        line = RTrim(LTrim(Mid(file_txt, last_pos + dl, Len(file_txt) - last_pos - (dl - 1))))
                    End If
                End If
                ' A string compares greater than "" only when it has content, so blank and
                ' whitespace-only lines are skipped.
                If line > "" Then

                    ' line contains first none blank line
                    parse_line(line, cs, cs_fn, cs_type)
                    If cs > "" Then
                        ' Type "m" goes to the md5 tables, and every other type goes to the ffp
                        ' tables.
                        Select Case cs_type
                            Case "m"
                                Dim j As Long
                                j = 1
                                ' Linear search from 1. It stops at a match, or at last_md5_tbl +
                                ' 1 when there is none.
                                Do While Not (j > last_md5_tbl Or cs = md5_tbl(j))
                                    j = j + 1
                                Loop
                                ' Checking last_md5_tbl >= j stops a leftover value in the unused
                                ' slot just past the end from counting as a duplicate.
                                If cs = md5_tbl(j) And last_md5_tbl >= j Then
                                    ' cs is already in the list
                                    If gen_ck = -1 Then
                                        md5_gen_tbl(j) = gen_ck
                                        md5_fn_tbl(j) = cs_fn
                                    End If
                                Else
                                    last_md5_tbl = j
                                    ' When the new index reaches max_cs, the counter is still set,
                                    ' so the loop stops, but the slot is left empty and an error
                                    ' is recorded. For example, with max_cs = 5 and four entries
                                    ' stored, a fifth new checksum is reported, not stored.
                                    If j = max_cs Then
                                        add_to_err_list(err_list, "too many checksums encountered in processing")
                                    Else
                                        md5_tbl(j) = cs
                                        md5_fn_tbl(j) = cs_fn
                                        md5_gen_tbl(j) = gen_ck
                                    End If
                                End If
                            Case Else ' ffp is default
                                Dim j As Long
                                j = 1
                                ' Same search and append rules as the md5 branch, applied to the
                                ' ffp arrays.
                                Do While Not (j > last_ffp_tbl Or cs = ffp_tbl(j))
                                    j = j + 1
                                Loop
                                If cs = ffp_tbl(j) And last_ffp_tbl >= j Then
                                    ' cs is already in the list
                                    If gen_ck = -1 Then
                                        ffp_gen_tbl(j) = gen_ck
                                        ffp_fn_tbl(j) = cs_fn
                                    End If
                                Else
                                    last_ffp_tbl = j
                                    If j = max_cs Then
                                        add_to_err_list(err_list, "too many checksums encountered processing: " & foundfile)
                                    Else
                                        ffp_tbl(j) = cs
                                        ffp_fn_tbl(j) = cs_fn
                                        ffp_gen_tbl(j) = gen_ck
                                    End If
                                End If
                        End Select
                    End If
                End If
            Loop
        End If
    End Sub
    Private Sub DataGridView3_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellValueChanged
        If e.RowIndex < 0 Then Exit Sub
        ' Mono raises this event for each value while Rows.Add fills a new row; the row is complete
        ' once its full path is set.
        If DataGridView3.Rows(e.RowIndex).Cells(dgv3_col_fn).Value Is Nothing Then Exit Sub
        ' ftup only chooses the word "folder" or "file" used in the messages.
        Dim ftup As String = "folder"
        If load_by_filename.Checked = True Then ftup = "file"
        ' In load-by-filename mode the name cannot be edited, so any differing value is reset from
        ' the full path. That reset raises this event again, but the value then matches and
        ' nothing further happens.
        If e.RowIndex >= 0 And e.ColumnIndex = 1 Then ' "new_dir_name"
            If load_by_filename.Checked = True Then
                If DataGridView3.Rows(e.RowIndex).Cells(1).Value <> strip_fld_root(DataGridView3.Rows(e.RowIndex).Cells(dgv3_col_fn).Value) Then
                    MsgBox("cannot change filename in load by filename mode (value will be reset)")
                    DataGridView3.Rows(e.RowIndex).Cells(1).Value = strip_fld_root(DataGridView3.Rows(e.RowIndex).Cells(dgv3_col_fn).Value)
                    Exit Sub
                End If
            End If
        End If

        If e.RowIndex >= 0 And e.ColumnIndex = 1 Then ' "new_dir_name"
            ' An empty name is refused and replaced with the current name taken from the full
            ' path.
            If Len(DataGridView3.Rows(e.RowIndex).Cells(1).Value) = 0 Then
                MsgBox("when setting a new " & ftup & " name, the new name cannot be zero length(value will be reset)")
                DataGridView3.Rows(e.RowIndex).Cells(1).Value = strip_fld_root(DataGridView3.Rows(e.RowIndex).Cells(dgv3_col_fn).Value)
            Else
                ' Disk work happens only when the edited name differs from the last segment of the
                ' current full path.
                If DataGridView3.Rows(e.RowIndex).Cells(1).Value <> strip_fld_root(DataGridView3.Rows(e.RowIndex).Cells(dgv3_col_fn).Value) Then ' "new_dir_name one that exists orig name
                    Try
                        Dim pos As Long = InStrRev(DataGridView3.Rows(e.RowIndex).Cells(dgv3_col_fn).Value, IO.Path.DirectorySeparatorChar)
                        ' base_path keeps its trailing separator, e.g. "C:\rec\" for
                        ' "C:\rec\show1".
                        Dim base_path As String = Mid(DataGridView3.Rows(e.RowIndex).Cells(dgv3_col_fn).Value, 1, pos)
                        If load_by_filename.Checked = True Then
                            For i As Long = 1 To max_by_fn_ext_tbl
                                ' RenameFile takes a full source path and a bare new name. Each
                                ' extension in by_fn_ext_tbl, from 1 to max_by_fn_ext_tbl, is
                                ' appended to both.
                                My.Computer.FileSystem.RenameFile(DataGridView3.Rows(e.RowIndex).Cells(dgv3_col_fn).Value + by_fn_ext_tbl(i), DataGridView3.Rows(e.RowIndex).Cells(1).Value + by_fn_ext_tbl(i))
                            Next i
                            DataGridView3.Rows(e.RowIndex).Cells(dgv3_col_fn).Value = base_path + DataGridView3.Rows(e.RowIndex).Cells(1).Value
                        Else
                            Try
                                ' The folder's own checksum file, named after the folder plus
                                ' mc_suffix, is renamed before the folder moves, while its old
                                ' path still exists. Any failure here, such as the file being
                                ' absent, is ignored.
                                My.Computer.FileSystem.RenameFile(DataGridView3.Rows(e.RowIndex).Cells(dgv3_col_fn).Value + "\" + strip_fld_root(DataGridView3.Rows(e.RowIndex).Cells(dgv3_col_fn).Value) + mc_suffix, DataGridView3.Rows(e.RowIndex).Cells(1).Value + mc_suffix)
                            Catch ex As Exception
                            End Try
                            My.Computer.FileSystem.RenameDirectory(DataGridView3.Rows(e.RowIndex).Cells(dgv3_col_fn).Value, DataGridView3.Rows(e.RowIndex).Cells(1).Value)
                            ' The full path is rewritten only after the rename succeeds, for
                            ' example "C:\rec\" + "show2".
                            DataGridView3.Rows(e.RowIndex).Cells(dgv3_col_fn).Value = base_path + DataGridView3.Rows(e.RowIndex).Cells(1).Value
                        End If
                        ' Fills the database columns again, using the new name as the lookup key.
                        reset_dgv3_db_row(e.RowIndex)
                    Catch ex As Exception
                        ' The full path is still the original one here. Yes keeps the edited name
                        ' in column 1 for database use, and No rebuilds column 1 from that
                        ' original path.
                        If MsgBox(ftup & " rename failed: " & vbCrLf & ex.Message & vbCrLf & vbCrLf & _
                            "Yes to keep new name for use in database or" & vbCrLf & _
                            "No to revert to original name", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                            DataGridView3.Rows(e.RowIndex).Cells(1).Value = strip_fld_root(DataGridView3.Rows(e.RowIndex).Cells(dgv3_col_fn).Value)
                        End If
                    End Try
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Looks up the row's column 1 name with GetDataForFolderName and copies the first match into
    ''' columns 8 to 13. If there is no match or the lookup fails, those columns are set to empty
    ''' strings and False.
    ''' </summary>
    Public Sub reset_dgv3_db_row(ByVal rw As Long)
        Dim db_com As New MyChecksumsDataSet1TableAdapters.foldersTableAdapter

        Dim fullnm As String = DataGridView3.Rows(rw).Cells(1).Value
        Dim add_date As String = ""
        Dim infotot As String = ""
        Dim ffptot As String = ""
        Dim md5tot As String = ""
        Dim volume As String = ""
        Dim gen_ck As Long = 0

        Try
            Dim tbl As DataTable
            tbl = db_com.GetDataForFolderName(fullnm)
            If tbl.Rows.Count > 0 Then
                'make sure that original foldername is in table of foldernames - should be...
                add_date = Format(CDate(tbl.Rows(0).Item(2).ToString), date_fmt_combo.Text)
                infotot = tbl.Rows(0).Item(6).ToString
                ffptot = tbl.Rows(0).Item(5).ToString
                md5tot = tbl.Rows(0).Item(4).ToString
                volume = tbl.Rows(0).Item(7).ToString
                ' A stored True becomes -1, matching the gen_ck convention.
                If tbl.Rows(0).Item(3).ToString = "True" Then
                    gen_ck = -1
                End If
            End If
        Catch ex As Exception
            ' Only the message column records the failure. The empty defaults below are still
            ' written.
            DataGridView3.Rows(rw).Cells(dgv3_col_msg).Value = "error looking up new folder name in db"
        End Try
        DataGridView3.Rows(rw).Cells(8).Value = add_date
        DataGridView3.Rows(rw).Cells(9).Value = infotot
        DataGridView3.Rows(rw).Cells(10).Value = ffptot
        DataGridView3.Rows(rw).Cells(11).Value = md5tot
        ' CBool turns 0 into False and -1 into True for the checkbox column.
        DataGridView3.Rows(rw).Cells(12).Value = CBool(gen_ck)
        DataGridView3.Rows(rw).Cells(13).Value = volume
    End Sub
    Private Sub DataGridView3_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView3.DragDrop
        last_lb2_drop_table = 0
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then

            ' Assign the files to an array
            Dim MyFiles() As String
            ' Assign files to filename array
            MyFiles = e.Data.GetData(DataFormats.FileDrop, True)
            Dim file As String
            ' ReDim without Preserve clears the table and gives indices 0 to Count. Paths are
            ' written from index 1, following last_dgv3_drop_table.
            ReDim dgv3_drop_table(MyFiles.Count)

            ' Loop through list of files to be sorted
            For Each file In MyFiles
                last_dgv3_drop_table = last_dgv3_drop_table + 1
                dgv3_drop_table(last_dgv3_drop_table) = file
            Next

            ' This handler does nothing more with the paths than leave them queued in
            ' dgv3_drop_table and enable Timer_dgv3.
            Timer_dgv3.Enabled = True

        End If
    End Sub
    Private Sub DataGridView3_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView3.DragOver
        ' Determine whether file data exists in the drop data. If it does, then
        ' allow data to be copied, otherwise prevent the copying.
        Try
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch
            Debug.Print("errr")
        End Try
    End Sub
    Private Sub DataGridView3_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellClick
        ' Header clicks (row -1) are ignored. Each view is closed first if open, so it reopens
        ' with the clicked row's save_ fields set before Show.
        If e.RowIndex > -1 Then
            If e.ColumnIndex = 3 Then ' view file info file
                If view_info_file.Visible = True Then view_info_file.Close()
                view_info_file.save_row = e.RowIndex
                view_info_file.save_grid_foldername = DataGridView3.Rows(e.RowIndex).Cells(1).Value
                view_info_file.save_grid_foldername_full = DataGridView3.Rows(e.RowIndex).Cells(dgv3_col_fn).Value
                view_info_file.Show()
            End If
            If e.ColumnIndex = 9 Then ' view db info view for row
                If view_info_db.Visible = True Then view_info_db.Close()
                view_info_db.save_row = e.RowIndex
                view_info_db.save_grid_foldername = DataGridView3.Rows(e.RowIndex).Cells(1).Value
                view_info_db.save_grid_foldername_full = DataGridView3.Rows(e.RowIndex).Cells(dgv3_col_fn).Value
                view_info_db.Show()
            End If
        End If
    End Sub
    Private Sub load_all_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles load_all.Click
        ' In folder-rename mode the whole load is handed to load_db_add_for_rename, with no
        ' confirmation prompt.
        If load_for_folder_rename.Checked = True Then
            load_db_add_for_rename("load_all")
        Else
            If MsgBox("Confirm Load All rows to db", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            Dim rw As Long = 0
            Dim fld_cnt As Long = 0
            ' The tot_ counters and err_cnt are zeroed here, so the closing summary covers only
            ' this run.
            tot_folders = 0
            tot_checksums = 0
            tot_infos = 0
            Dim start_time As DateTime = Now
            err_cnt = 0
            If view_info_file.Visible = True Then view_info_file.Close()
            ProgressBar1.Minimum = 0
            ProgressBar1.Value = 0
            ProgressBar1.Maximum = DataGridView3.RowCount
            initial_cncl()
            ' RowCount is read again on every pass. DoEvents lets a cancel click set cncl.Text,
            ' which is checked at the top of the next row.
            Do While rw <= DataGridView3.RowCount - 1
                If cncl.Text = "Canceled" Then Exit Do
                ProgressBar1.Value = ProgressBar1.Value + 1
                Application.DoEvents()
                If load_by_filename.Checked = True Then
                    load_db_add_by_file(DataGridView3.Rows(rw).Cells(dgv3_col_fn).Value, fld_cnt, err_cnt, rw)
                Else
                    ' "load_db" is the mode string that lets the load_gen_only filter in cnt_cs
                    ' take effect.
                    load_grid_add_folder(DataGridView3.Rows(rw).Cells(dgv3_col_fn).Value, fld_cnt, err_cnt, "load_db", rw)
                End If
                rw = rw + 1
            Loop
            If err_cnt > 0 Then MsgBox("there were errors processing load all:" & Format(err_cnt, "0") & " folders - see msg column")
            MsgBox("load all to db completed" & vbCrLf & _
                   "folders: " & Format(tot_folders, "0") & vbCrLf & _
                   "checksums: " & Format(tot_checksums, "0") & vbCrLf & _
                   "info files: " & Format(tot_infos, "0") & vbCrLf & _
                   "Completion time(minutes): " & Format(Now.Subtract(start_time).TotalMinutes, "0.0"))
            clear_cncl()
            Me.Cursor = Cursors.Default
        End If
    End Sub
    Private Sub load_sel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles load_sel.Click
        If load_for_folder_rename.Checked = True Then
            load_db_add_for_rename("load_sel")
        Else
            If MsgBox("Confirm Load Selected rows to db", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            tot_folders = 0
            tot_checksums = 0
            tot_infos = 0
            Dim start_time As DateTime = Now
            Dim rw As Long = 0
            Dim fld_cnt As Long = 0
            err_cnt = 0
            If view_info_file.Visible = True Then view_info_file.Close()
            ProgressBar1.Minimum = 0
            ProgressBar1.Value = 0
            ' The progress bar counts every row, selected or not, so it still reaches its maximum
            ' when only a few rows are loaded.
            ProgressBar1.Maximum = DataGridView3.RowCount
            initial_cncl()
            Do While rw <= DataGridView3.RowCount - 1
                If cncl.Text = "Canceled" Then Exit Do
                ProgressBar1.Value = ProgressBar1.Value + 1
                Application.DoEvents()
                ' Only rows whose checkbox in column 0 is ticked are loaded.
                If DataGridView3.Rows(rw).Cells(0).Value = True Then
                    If load_by_filename.Checked = True Then
                        load_db_add_by_file(DataGridView3.Rows(rw).Cells(dgv3_col_fn).Value, fld_cnt, err_cnt, rw)
                    Else
                        load_grid_add_folder(DataGridView3.Rows(rw).Cells(dgv3_col_fn).Value, fld_cnt, err_cnt, "load_db", rw)
                    End If
                End If
                rw = rw + 1
            Loop
            If err_cnt > 0 Then MsgBox("there were errors processing load selected:" & Format(err_cnt, "0") & " folders - see msg column")
            MsgBox("load selected to db completed" & vbCrLf & _
                   "folders: " & Format(tot_folders, "0") & vbCrLf & _
                   "checksums: " & Format(tot_checksums, "0") & vbCrLf & _
                   "info files: " & Format(tot_infos, "0") & vbCrLf & _
                   "Completion time(minutes): " & Format(Now.Subtract(start_time).TotalMinutes, "0.0"))
            clear_cncl()
            Me.Cursor = Cursors.Default
        End If
    End Sub
End Class
